#Const DEBUG = True

Imports System.IO
Imports Xceed.Grid
Imports AQTADOLib
Imports System.Collections.Generic
Imports System.Linq
Imports System.Net.Sockets
Imports System.Threading

Partial Friend Class dbamdi
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Opens one saved session entry for a database: field 1 is a connection string whose password
	''' is stored encrypted, field 2 is passed to do_connect as its second argument, and field 3 is
	''' handed to tv_import for the new tab's tree.
	''' </summary>
	Private Sub OpenSessionDB(ByVal sessvalues() As String)

		Try

			' Cleared first so that a tab left over from an earlier connection can't be mistaken
			' for one made by this call; after do_connect, Nothing means no tab was set.
			newtab = Nothing
			Dim connect As String = sessvalues(1)
			Dim encrypted As String

			' LastIndexOf returns -1 when "PWD" is absent, which makes the start 3, so the test
			' below fails; the +4 skips "PWD=". In "DSN=x;PWD=abc;UID=u" the match is at 6, the
			' value starts at 10 and the next ";" is at 13, so "abc" is decrypted.
			Dim start_pwd_pos As Integer = connect.LastIndexOf("PWD") + 4

			If start_pwd_pos > 3 Then

				Dim end_pwd_pos As Integer = connect.IndexOf(";", start_pwd_pos)
				' A password that is the last entry has no closing ";", so its value runs to the
				' end of the string.
				If end_pwd_pos < 0 Then end_pwd_pos = connect.Length
				encrypted = connect.Substring(start_pwd_pos, end_pwd_pos - start_pwd_pos)
				Dim plain As String = do_dec(encrypted)

				' The encrypted text is cut out and the decrypted text inserted at the same
				' position, so the rest of the connection string keeps its order.
				connect = connect.Remove(start_pwd_pos, end_pwd_pos - start_pwd_pos)
				connect = connect.Insert(start_pwd_pos, plain)

			Else

				connect = sessvalues(1)

			End If

			' Only the connection string and field 2 come from the session; every other argument
			' is blank, zero, Nothing or False.
			Dim result As String = do_connect(connect, sessvalues(2), "", "", "", 0, Nothing, Nothing, False, False, "", False, "", "", "", Nothing, "", Nothing, False)

			If newtab Is Nothing Then Exit Sub

			tv_import(newtab.tv, sessvalues(3))

		Catch ex As Exception

			' Any failure, including a session array with fewer than four fields, ends here with a
			' message, and no tree is imported.
			err_msg_simple("dbamdi > OpenSessionDB: ", ex.Message, "")

		End Try

	End Sub


	''' <summary>
	''' Rebuilds a saved SQL window. The fields are: 1 database name; 2 SQL file; 3 result-file
	''' prefix (2 and 3 are relative to userSessDir); 4 and 5 column name and value for setvars; 6
	''' top count; 7 edit mode yes/no; 8 number of result tabs.
	''' </summary>
	Private Sub OpenSessionSQL(ByVal sessvalues() As String, ByVal userSessDir As String)

		Try

			Dim dbname As String = sessvalues(1)
			Dim sqlfilename As String = userSessDir & sessvalues(2)
			Dim colname As String = sessvalues(4)
			Dim colvalue As String = sessvalues(5)
			Dim coldir As String = userSessDir & sessvalues(3)
			' Val gives 0 for text that isn't a number, so a bad field yields a top count of 0
			' rather than an error.
			Dim topcount As Short = CShort(Val(sessvalues(6)))
			Dim editmode As Boolean = is_yes(sessvalues(7))
			' Integer.Parse throws on a blank or non-numeric field, which reaches the Catch before
			' any window is made.
			Dim nos As Integer = Integer.Parse(sessvalues(8))

			Dim sqlinputstring As String
			Dim newsql As dbasql
			Dim thisdb As AQTDatabase
			Dim loopy As Integer

			'Get database
			thisdb = Databases.GetDBWithName(dbname)
			sqlinputstring = read_file(sqlfilename, 0, False, True, False, True, True, "")
			newsql = getsqlform(False, True)
			newsql.setvars(sqlinputstring, thisdb, "", "", " ", colname, colvalue, False, True, False, topcount, editmode, True)

			newsql.ed_goto_end()
			newsql.Show()

			' Result tab n is read from prefix & n & ".txt": with the prefix "C:\s\r_", tab 2
			' comes from "C:\s\r_2.txt". A count of 0 adds no tabs.
			For loopy = 1 To nos
				' Runs only when coldir is not empty.
				If coldir = "" = False Then

					Dim colsqlfilename As String = coldir & loopy.ToString & ".txt"
					sqlinputstring = read_file(colsqlfilename, 0, False, True, False, True, True, "")
					newsql.tcgrid.TabPages.Add("test")
					Dim newgrid As New Xceed.Grid.GridControl
					newgrid.Dock = DockStyle.Fill
					Dim newinfo As New aqtsqlgridinfo
					' Each grid's Tag holds its own aqtsqlgridinfo with a fresh GridSelection.
					newinfo.grdsel = New GridSelection(False)
					newgrid.Tag = newinfo
					' Names run xgsql1, xgsql2, … in the same order as the tabs.
					newgrid.Name = "xgsql" & loopy.ToString
					' TabPages(loopy - 1) is the page just added only when tcgrid had no pages
					' before the loop. The grid becomes both the page's Tag and its only control.
					newsql.tcgrid.TabPages(loopy - 1).Tag = newgrid
					newsql.tcgrid.TabPages(loopy - 1).Controls.Add(newgrid)
					' The file is split into fields on ";" and rows on CRLF. The grid is fetched
					' back as the page's first control, which is the one added just above.
					grid_import(CType(newsql.tcgrid.TabPages(loopy - 1).Controls.Item(0), Xceed.Grid.GridControl), Nothing, sqlinputstring, ";", vbCrLf, True)
				End If
			Next

		Catch ex As Exception

			err_msg_simple("dbamdi > OpenSessionSQL: ", ex.Message, "")

		End Try

	End Sub


	''' <summary>
	''' Rebuilds a saved query-builder window. Field 1 names the database, which is looked up and
	''' also stored as dbname; field 2 is the query file path, used both as queryname and as the
	''' file that is read; field 3 is the query time.
	''' </summary>
	Private Sub OpenSessionQB(ByVal sessvalues() As String)

		Try

			Dim querytext As String
			Dim dbname As String = sessvalues(2)
			Dim querytime As String = sessvalues(3)
			Dim newqb As dbagui = getguiform(True, True)

			newqb.db = Databases.GetDBWithName(sessvalues(1))
			newqb.queryname = dbname
			newqb.querytime = querytime
			newqb.query_read_only = False
			newqb.dbname = sessvalues(1)

			querytext = read_file(sessvalues(2), 0, False, True, False, True, True, "")
			newqb.query_source = "S"
			newqb.setgui(newqb.db, querytext, 0)
			newqb.Show()


		Catch ex As Exception

			err_msg_simple("dbamdi > OpenSessionQB: ", ex.Message, "")

		End Try

	End Sub


	Private Sub mensess_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensess.Click
		OpenSession(False)
	End Sub


	''' <summary>
	''' Cascades the MDI children in 10-pixel steps, so the first goes to (10,10) and the second to
	''' (20,20). Any child narrower or shorter than 300 is enlarged to 300.
	''' </summary>
	Private Sub menrepos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrepos.Click

		' With On Error Resume Next, a form whose position or size can't be set does not stop the
		' loop.
		On Error Resume Next
		Dim loopy As Short
		For Each thisform As Form In MdiChildren
			loopy += 1S
			thisform.Top = loopy * 10
			thisform.Left = loopy * 10
			If thisform.Width < 300 Then thisform.Width = 300
			If thisform.Height < 300 Then thisform.Height = 300
		Next

	End Sub

	''' <summary>
	''' Sets the Window menu's context items from the type of the active child each time the menu
	''' opens.
	''' </summary>
	Private Sub menwint_DropDownOpening(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menwint.DropDownOpening

		Dim vis As Boolean
		Try
			Dim thisform As Form
			thisform = ActiveMdiChild
			vis = False

			' Repositioning is offered only when the active child is a dbatab.
			If TypeOf thisform Is dbatab Then

				menrepos.Visible = True
				vis = True

			Else

				menrepos.Visible = False

			End If
			Dim gotomenutext As String = ""
			If TypeOf thisform Is dbadata Then

				' mengoto_visible decides the item's visibility and fills gotomenutext through its
				' argument; that text becomes the caption.
				mengoto.Visible = CType(thisform, dbadata).mengoto_visible(gotomenutext)
				mengoto.Text = gotomenutext
				vis = True

			Else

				mengoto.Visible = False

			End If

			' The separator tss3 shows when either branch set vis. For a dbadata it shows even
			' when mengoto_visible returns False.
			tss3.Visible = vis

		Catch ex As Exception

		End Try

	End Sub

	Private Sub mengoto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mengoto.Click

		Try
			If TypeOf ActiveMdiChild Is dbadata Then

				Dim newactive As dbadata = CType(ActiveMdiChild, dbadata)
				newactive.mengotosql_click()

			End If
		Catch ex As Exception

		End Try

	End Sub

	Public Function AreChildrenMaximized() As Boolean

		Return False

	End Function

	Public Sub Unused_SetChildWindowState(ByVal f As Form)

	End Sub

	''' <summary>
	''' Builds the window-list toolbar ts and its single drop-down named "x". set_windowlist_icon
	''' finds that item by this name and shows it according to opt_display_windowlist_icon.
	''' </summary>
	Public Sub init_windowlist_toolbar()

		Dim xpst As String
		' The XPStyle setting falls back to "x" when it isn't stored.
		xpst = Get_Setting("Toolbars", "XPStyle", "x", False, False)
		opt_use_xp_toolbar = xpst
		init_ts_simple(ts)
		Dim b As System.Windows.Forms.ToolStripDropDownButton
		b = add_toolbar_dropdown(ts, "", "aqt", "", True, 0, "aqt", False)
		b.Name = "x"
		b.Width = 30
		b.AutoSize = False
		b.ShowDropDownArrow = True
		b.ImageAlign = ContentAlignment.MiddleLeft
		b.Alignment = Windows.Forms.ToolStripItemAlignment.Left
		b.TextAlign = ContentAlignment.MiddleLeft
		b.DisplayStyle = ToolStripItemDisplayStyle.Image
		b.Visible = False
		' set_button_widths casts every visible item's Tag to buttontag, so this item gets one as
		' well; originalsize 30 matches its fixed width. No owning form is given.
		Dim tag As New buttontag(Nothing)
		b.Tag = tag
		tag.textsize = 0
		tag.originalsize = 30
		AddHandler b.DropDownItemClicked, AddressOf ts_dropdown_item_clicked
		AddHandler b.DropDownOpening, AddressOf ts_downdropdown_opening
		set_windowlist_icon()

	End Sub
	''' <summary>
	''' Runs the license check on a background thread, so startup doesn't wait on the network and
	''' the thread doesn't keep the process alive at exit.
	''' </summary>
	Public Sub LoadContactLicenseServerRunThread()
		Try
			Dim th As New Thread(AddressOf ContactLicenseServer)
			th.IsBackground = True
			th.Start()
		Catch ex As Exception
			err_msg_simple("LoadContactLicenseServerRunThread", Err.Description, "")
			Exit Sub
		End Try
	End Sub

	''' <summary>
	''' Sends this installation's details to the license server and acts on the answer. ok records
	''' the outcome: 0 accepted, 1 rejected, 2 not contacted. It starts at 2, so any early exit
	''' counts as no contact.
	''' </summary>
	Public Sub ContactLicenseServer()
		Dim source = "ContactServer"
		Dim ok As Short = 2
		Dim client As TcpClient = Nothing
		Dim LicenseServer As String = Nothing
		Dim LicenseEnforcement As String = Nothing

		Try
			LicenseServer = opt.LicenseServer.value
			LicenseEnforcement = opt.LicenseEnforcement.value
			' LicenseEnforcement has two characters: the first applies when the server rejects,
			' the second when it can't be reached. A blank value means "YY", and an error while
			' reading the options gives "EE".
			If LicenseEnforcement = "" Then LicenseEnforcement = "YY"

			If dbug Then mod_trace(source, LicenseServer, "", "", "", "", "", "", "")
		Catch ex As Exception
			LicenseEnforcement = "EE"
		End Try

		Try
			Dim iphostip, iphostport As String
			iphostip = ""
			iphostport = ""
			' The server option is split at ":", so "lic01:5000" gives the host "lic01" and the
			' port "5000". If either part is blank, no connection is made and ok stays 2.
			Call split_two(opt.LicenseServer.value, ":", iphostip, iphostport, True)
			If iphostip = "" Or iphostport = "" Then
				If dbug Then mod_trace(source, "Invalid address or port", "", "", "", "", "", "", "")
				Exit Try
			End If

			client = New TcpClient
			' The port text is converted to an Integer here. Text that isn't a number throws into
			' the Catch below, leaving ok at 2.
			client.Connect(iphostip, iphostport)
			Dim stream As NetworkStream = client.GetStream
			If stream.CanWrite Then

				Dim sBuffer As String

				Dim regtypestring As String = "Evaluation"
				If regtype = "R" Then regtypestring = "Standard"
				If regtype = "X" Then regtypestring = "Extended"

				' The message is six fields, each followed by ";", and is sent as ASCII, so any
				' character outside ASCII goes out as "?".
				sBuffer = get_host_name() + ";" + regname + ";" + reghash + ";" + AQT_Version() + ";" + regtypestring + ";" + realuser + ";"
				Dim buffer() As Byte = System.Text.Encoding.ASCII.GetBytes(sBuffer)
				stream.Write(buffer, 0, buffer.Length)
				If dbug Then mod_trace(source, "Message sent successfully", "", "", "", "", "", "", "")

			Else
				If dbug Then mod_trace(source, "Cannot write to the network", "", "", "", "", "", "", "")
				Exit Try
			End If

			' With "YY" the answer is never read. ok stays 2, and the second character, "Y", is
			' chosen below, so nothing is shown.
			If LicenseEnforcement <> "YY" Then

				If stream.CanRead Then

					' A single Read takes whatever has arrived. The buffer is one byte longer than
					' ReceiveBufferSize and starts zeroed, and text_before cuts at the first NUL,
					' which drops the unused tail.
					Dim inBuffer(client.ReceiveBufferSize) As Byte
					stream.Read(inBuffer, 0, client.ReceiveBufferSize)
					Dim returndata As String = System.Text.Encoding.ASCII.GetString(inBuffer)
					returndata = text_before(returndata, Chr(0))

					Dim parsebuffer As Collection = splitup_line_coll(returndata, ";", True, False, False, "", False, False, False, False, False)

					Dim itemnum As Short = 0
					For Each parsebufferLine As String In parsebuffer

						itemnum += 1S

						' Only the first field decides the outcome: "OK" accepts, and anything
						' else rejects.
						If itemnum = 1S Then

							If parsebufferLine = "OK" Then

								ok = 0

							Else

								ok = 1

							End If

						End If

						' A field starting with "options" carries settings. Mid from position 8
						' drops the seven letters, so "optionsa=1,b=2" becomes "a=1,b=2". Each
						' name=value pair whose name opt knows is set and saved under Options;
						' unknown names are skipped.
						If parsebufferLine.StartsWith("options") Then

							parsebufferLine = Mid(parsebufferLine, 8)

							Dim groupbuffer As Collection = splitup_line_coll(parsebufferLine, ",", True, False, False, "", False, False, False, False, False)

							For Each thisoptionvalue As String In groupbuffer

								Dim optionname As String = ""
								Dim optionvalue As String = ""
								Call split_two(thisoptionvalue, "=", optionname, optionvalue, True)
								Dim thisoption As AQTOptionBase = opt.get_option_from_name(optionname)

								If Not thisoption Is Nothing Then

									thisoption.valueS = optionvalue
									thisoption.SaveValue("Options")

								End If

							Next

						End If

					Next

					If dbug Then mod_trace(source, "Server returned: " + returndata, "", "", "", "", "", "", "")


				Else
					If dbug Then mod_trace(source, "Cannot read from the network", "", "", "", "", "", "", "")
					Exit Try
				End If

			End If

		Catch se As SocketException
			If dbug Then mod_trace(source, se.Message, "", "", "", "", "", "", "")
		Catch ex As Exception
			If dbug Then mod_trace(source, ex.Message, "", "", "", "", "", "", "")
		End Try

		' The client is closed in a separate Try, so an error while closing can't change the
		' outcome.
		Try
			If client IsNot Nothing Then
				If client.Connected Then
					client.Close()
				End If
			End If
		Catch exx As Exception
		End Try

		Dim rv As String
		Dim rsg As String = ""
		If ok = 0 Then
			rv = "Y"
		Else
			rsg = "License Server "
			' Mid picks the character for the outcome. With "WE", a rejection (ok 1) gives "W" and
			' no contact (ok 2) gives "E".
			rv = Mid(LicenseEnforcement, ok, 1)
			If ok = 1 Then
				rsg += "rejected your activation"
			Else
				rsg += "could not be contacted"
			End If
		End If
		' "Y" continues silently, "W" warns and continues, and "E" warns and switches regtype to
		' evaluation.
		Select Case rv
			Case "Y"
			Case "W"
				rsg += ". AQT will continue to function normally"
				MsgBox(rsg)
			Case "E"
				rsg += ". AQT will be placed into Evaluation mode"
				MsgBox(rsg)
				regtype = "E"
			' Any other character, including the empty one Mid returns for a setting shorter than
			' ok, warns and ends the program.
			Case Else
				rsg += ". AQT will be terminated"
				MsgBox(rsg)
				End
		End Select
	End Sub

	''' <summary>
	''' Collects the dbadata children, in MdiChildren order, into a 1-based VB Collection, which is
	''' empty when there are none.
	''' </summary>
	Public Function GetDataForms() As Collection
		Dim af As New Collection
		Dim d As dbadata
		For Each f As Form In MdiChildren
			If TypeOf f Is dbadata Then
				d = CType(f, dbadata)
				af.Add(d)
			End If
		Next

		Return af
	End Function


	''' <summary>
	''' Same pattern as GetDataForms, for dbasql children.
	''' </summary>
	Public Function GetSQLForms() As Collection
		Dim af As New Collection
		Dim d As dbasql
		For Each f As Form In MdiChildren
			If TypeOf f Is dbasql Then
				d = CType(f, dbasql)
				af.Add(d)
			End If
		Next

		Return af
	End Function

	''' <summary>
	''' Same pattern, for dbatab children.
	''' </summary>
	Public Function GetDBExplorerForms() As Collection

		Dim af As New Collection
		Dim d As dbatab
		For Each f As Form In MdiChildren
			If TypeOf f Is dbatab Then
				d = CType(f, dbatab)
				af.Add(d)
			End If
		Next

		Return af

	End Function

	''' <summary>
	''' Each match overwrites the last, so the result is the last dbatab in MdiChildren order, or
	''' Nothing.
	''' </summary>
	Public Function GetLastDBExplorerForm() As dbatab

		Dim thisTab As dbatab = Nothing
		For Each f As Form In MdiChildren
			If TypeOf f Is dbatab Then
				thisTab = CType(f, dbatab)
			End If
		Next

		Return thisTab

	End Function

	Public Function GetFormsForDatabase(ByVal db As AQTDatabase) As Collection
		Dim af As New Collection


		Return af

	End Function

	''' <summary>
	''' Passes Nothing for both arguments and reuses menclose_Click's close action.
	''' </summary>
	Private Sub menselclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menselclose.Click
		menclose_Click(Nothing, Nothing)
	End Sub

	''' <summary>
	''' The height is 40 when optmdisize is 0 and 20 otherwise. On a top or bottom toolbar each
	''' visible item gets its own width from its buttontag. Docked any other way, all visible items
	''' take the widest width, so 60, 90 and 75 all become 90 and the column lines up.
	''' </summary>
	Private Sub set_button_widths()

		Dim size As Short
		If optmdisize = 0 Then size = 40 Else size = 20
		If ts.Dock = DockStyle.Top Or ts.Dock = DockStyle.Bottom Then
			For Each w As ToolStripItem In ts.Items
				If w.Visible Then
					' Every visible item must carry a buttontag, or this cast throws.
					w.Width = (CType(w.Tag, buttontag).GetSize(optmdisize = 0))
					w.Height = size
				End If
			Next
		Else
			Dim maxwidth As Short = 0
			For Each w As ToolStripItem In ts.Items
				If w.Visible Then
					Dim compwid As Short = (CType(w.Tag, buttontag).GetSize(optmdisize = 0))
					If compwid > maxwidth Then maxwidth = compwid
				End If
			Next

			' Nothing is resized when no item is visible.
			If maxwidth > 0 Then
				For Each w As ToolStripItem In ts.Items
					If w.Visible Then
						w.Width = maxwidth
						' The ToolStrip can keep a width other than the one asked for; the
						' mismatch is only printed to the debug output.
						If w.Width <> maxwidth Then Debug.Print(w.Text & " actual=" & w.Width & " set=" & maxwidth)
					End If
					' In this branch hidden items get the height too.
					w.Height = size
				Next
			End If
		End If
	End Sub

	''' <summary>
	''' The comparison skips the save and redraw when Checked merely mirrors the stored value, as
	''' when menoptx_DropDownOpening sets it.
	''' </summary>
	Private Sub menbut_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menbut.CheckStateChanged

		If menbut.Checked <> opt.WindowListBarCloseButton.value Then
			opt.WindowListBarCloseButton.value = menbut.Checked
			opt.WindowListBarCloseButton.SaveValue("Options")
			redraw_buttons()
		End If

	End Sub

	Private Sub menoptx_DropDownOpening(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menoptx.DropDownOpening
		menbut.Visible = True
		menbutD.Visible = True
		menbut.Checked = opt.WindowListBarCloseButton.value
	End Sub

	Private Sub Panel1_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

	End Sub


	''' <summary>
	''' Re-centres and resizes each dbaconnect2 hosted in this form's Controls.
	''' </summary>
	Private Sub Resize_Signon_Window()

		Dim c As Control

		For Each c In Me.Controls

			If TypeOf c Is dbaconnect2 Then Signon_Size(CType(c, Form))

		Next

	End Sub

	''' <summary>
	''' The position is worked out from f's size before the resize below. With this form at 1000×800
	''' and f at 811×620, left is 94 and top is 70; both are kept at 30 or more. f then becomes 620
	''' high (or this form's height less 80 when that height is 700 or less) and 811 wide (or the
	''' width less 60 when that is 870 or less).
	''' </summary>
	Private Sub Signon_Size(ByVal f As Form)

		Try
			Dim l As Integer = (Me.Width - f.Width) / 2
			Dim t As Integer = (Me.Height - f.Height) / 2 - 20
			If t < 30 Then t = 30
			If l < 30 Then l = 30

			If l > 10 Then f.Left = l
			If t > 10 Then f.Top = t

			If Me.Height > 700 Then f.Height = 620 Else f.Height = Me.Height - 80
			If Me.Width > 870 Then f.Width = 811 Else f.Width = Me.Width - 60
		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Index 0 gives _mentit_0; any other index gives _mentit_1.
	''' </summary>
	Private Function mentit(ByVal index As Short) As System.Windows.Forms.ToolStripMenuItem

		Select Case index
			Case 0
				Return _mentit_0
		End Select
		Return _mentit_1

	End Function

	''' <summary>
	''' Indexes 0 and 1 get their own items; any other index gives _menstate_2.
	''' </summary>
	Private Function menstate(ByVal index As Short) As System.Windows.Forms.ToolStripMenuItem

		Select Case index
			Case 0
				Return _menstate_0
			Case 1
				Return _menstate_1
		End Select
		Return _menstate_2

	End Function


	Private Delegate Sub dlgCloseForm(ByVal f As Form)


End Class
