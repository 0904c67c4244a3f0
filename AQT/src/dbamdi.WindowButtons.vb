' Manages the per-window buttons on the main form's toolbar strip `ts`. `add_button` inserts a
' button in name order and tags it with the form it stands for. `build_window_list_ts` and
' `get_button_db` read that tag back to group the buttons by database in a dropdown list. Width
' and caption upkeep goes through `set_button_widths` and `set_button_caption`, and the layout
' options are saved as one concatenated setting string.
Partial Friend Class dbamdi
	Inherits System.Windows.Forms.Form

	Public WithEvents imagetab As System.Windows.Forms.ImageList


	Private Sub setRemoting_unused(hostname As String)
		Try
			Dim binCh As New System.Runtime.Remoting.Channels.BinaryClientFormatterSinkProvider()
			Dim binSProvider As New System.Runtime.Remoting.Channels.BinaryServerFormatterSinkProvider
			binSProvider.TypeFilterLevel = System.Runtime.Serialization.Formatters.TypeFilterLevel.Full
			Dim props As System.Collections.IDictionary = New System.Collections.Hashtable
			props("port") = 8080
			Dim rc As String = Guid.NewGuid.ToString()
			props("name") = rc
			props("typeFilterLevel") = System.Runtime.Serialization.Formatters.TypeFilterLevel.Full

			Dim Channel As New System.Runtime.Remoting.Channels.Http.HttpChannel(props, binCh, binSProvider)
			System.Runtime.Remoting.Channels.ChannelServices.RegisterChannel(Channel, False)
			Dim RemotePath As String = "http://" & hostname & "/aqtdbinterface"

			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtcolinfo), RemotePath & "1.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb), RemotePath & "2.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_Column), RemotePath & "3.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_DataSource), RemotePath & "4.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_Driver), RemotePath & "5.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_ForeignKey), RemotePath & "6.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_ForeignKeyCol), RemotePath & "7.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_Index), RemotePath & "8.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_IndexColumn), RemotePath & "9.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_PrimaryIndex), RemotePath & "10.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_PrimaryKey), RemotePath & "11.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_ProcedureParm), RemotePath & "12.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_Properties), RemotePath & "13.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_Schema), RemotePath & "14.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_Table), RemotePath & "15.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_TablePrivilege), RemotePath & "16.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdb_Type), RemotePath & "17.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtdbenv), RemotePath & "18.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtoptions), RemotePath & "19.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtparminfo), RemotePath & "20.rem")
			System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType(GetType(aqtdbinterface.aqtquery), RemotePath & "21.rem")
		Catch ex As Exception
			err_msg_simple("err - setRemoting ", ex.Message, "")
		End Try
	End Sub


	Function unused_add_button_ts(ByRef f As Windows.Forms.Form, ByRef icon_Renamed As String, ByRef cap As String, ByRef pref As String,
	 ByRef ctlafter As String, ByRef butt As ToolStripButton) As Short
		Return 0

	End Function

	''' <summary>
	''' Builds a sort key from the prefix and the sequence number, padded to six digits, and inserts
	''' the new button before the first existing button whose name sorts after that key, so the
	''' buttons stay in key order. For example, prefix "t" and sequence 42 give "t000042". It
	''' returns the key, or an empty string if anything fails; the error is shown only when `philc`
	''' is set.
	''' </summary>
	Public Function add_button(ByRef f As Windows.Forms.Form, ByRef icon_id As String, ByRef cap As String, ByRef button_pref As String, ByVal button_seq As Short, ByRef butt As ToolStripButton, Optional ByVal parent_button_id As String = "") As String
		Dim s_id As String
		Try
			Dim fndafter As Short
			Dim i As Short
			Dim ct As ToolStripItem
			Dim array_key As String

			Dim s As ToolStripButton

			Dim sp As System.Drawing.Size
			fndafter = -1
			' When windows are grouped, the parent button id is prepended, so a child's key sorts
			' directly after its parent's key and before the next parent's.
			If opt.GroupWindowList.value = True Then
				array_key = parent_button_id & button_pref & button_seq.ToString("000000")
			Else
				array_key = button_pref & button_seq.ToString("000000")
			End If
			s_id = array_key
			i = 0
			' `i` counts every item, including non-buttons, so `i - 1` is the strip index of the
			' matching button, and inserting there places the new button just before it.
			For Each ct In ts.Items
				i += 1
				If TypeOf ct Is ToolStripButton Then
					If array_key < ct.Name Then
						fndafter = i - 1
						Exit For
					End If
				End If
			Next
			' The flag stays set while the button is built and is cleared just before
			' `set_caption` runs.
			keypress_Renamed = True
			s = New ToolStripButton
			' Minus one means no later button was found, so the new button goes at the end.
			If fndafter = -1 Then
				ts.Items.Add(s)
				fndafter = ts.Items.Count()
			Else
				ts.Items.Insert(fndafter, s)

			End If
			s.AutoSize = True
			s.ImageKey = icon_id
			s.Text = cap
			s.Name = array_key
			s.TextAlign = System.Drawing.ContentAlignment.TopLeft
			s.ImageAlign = System.Drawing.ContentAlignment.TopLeft
			s.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText

			' A size option of zero stacks the icon above the caption; any other value puts the
			' icon beside it.
			If optmdisize = 0 Then
				s.TextImageRelation = TextImageRelation.ImageAboveText
			Else
				s.TextImageRelation = TextImageRelation.ImageBeforeText
			End If
			s.Visible = True


			AddHandler s.MouseDown, AddressOf ts_MouseDown
			AddHandler s.MouseMove, AddressOf tb_MouseMove
			AddHandler s.MouseLeave, AddressOf tb_MouseLeave

			' The tag ties the button to its form; `build_window_list_ts` later reads the form
			' back from it to find the button's database.
			Dim bt As New buttontag(f)
			s.Tag = bt
			' The ByRef parameter hands the new button back to the caller as well as the returned
			' key.
			butt = s
			sp = TextRenderer.MeasureText(cap, ts.Font)
			' Automatic sizing is switched off after the caption is set up, so the width comes
			' from `set_button_caption` and `check_toolbar_size_ts` rather than from the text.
			s.AutoSize = False


			set_button_caption(s, cap, False)
			set_button_checked_ts(f)

			keypress_Renamed = False
			set_caption(Nothing)

			check_toolbar_size_ts()
		Catch ex As Exception
			If philc Then
				err_msg_simple("add_button", ex, "")
			End If
			s_id = ""
		End Try
		Return s_id
	End Function

	Sub change_toolbar_size(ByRef ratio As Double)

	End Sub

	Public Sub set_caption_length_ts(ByRef tsb As ToolStripButton)

	End Sub

	''' <summary>
	''' Rebuilds the dropdown from scratch. It takes the databases in their collection order and,
	''' within each one, the toolbar buttons in strip order, so entries of the same database sit
	''' together. Each entry is named "x" plus the button name and carries the same `buttontag`, so
	''' choosing it reaches the same form.
	''' </summary>
	Public Sub build_window_list_ts(ByRef tsd As ToolStripDropDownButton)
		Dim ctl As ToolStripButton
		Dim mi As ToolStripMenuItem
		tsd.DropDownItems.Clear()
		Dim ct As ToolStripItem
		Dim last_db_had_window As Boolean
		Dim this_db_has_window As Boolean
		Dim dbl As Short
		dbl = 0
		last_db_had_window = False
		For Each adb As AQTDatabase In Databases.Databases
			' A separator goes before the first entry of a database only when the database handled
			' just before it produced entries; clearing the flag after the first entry keeps it to
			' one separator per group.
			last_db_had_window = this_db_has_window
			this_db_has_window = False
			Dim wdb As AQTDatabase
			For Each ct In ts.Items
				' Items without a `buttontag` get no database, so they match no entry of the
				' database list.
				If TypeOf ct.Tag Is buttontag Then
					wdb = get_button_db(CType(ct.Tag, buttontag).f)
				Else
					wdb = Nothing
				End If
				If TypeOf ct Is ToolStripButton And Equals(adb, wdb) Then
					ctl = CType(ct, ToolStripButton)

					If last_db_had_window Then
						add_toolbar_dropdown_separator(tsd, "sep" & ctl.Name, True, False)
						last_db_had_window = False
					End If

					mi = add_toolbar_dropdownitem(tsd, ctl.Text, ctl.ImageKey, "x" & ctl.Name, False, ctl.ToolTipText, True)
					mi.Tag = ct.Tag
					this_db_has_window = True


				End If

			Next
		Next

	End Sub
	''' <summary>
	''' Reads the `db` of the six known window form types; any other form gives Nothing.
	''' </summary>
	Private Function get_button_db(f As Form) As AQTDatabase

		Dim wdb As AQTDatabase = Nothing
		If TypeOf f Is dbatab Then
			wdb = CType(f, dbatab).db
		ElseIf TypeOf f Is dbadata Then
			wdb = CType(f, dbadata).db
		ElseIf TypeOf f Is dbagui Then
			wdb = CType(f, dbagui).db
		ElseIf TypeOf f Is dbasql Then
			wdb = CType(f, dbasql).db
		ElseIf TypeOf f Is admmon Then
			wdb = CType(f, admmon).db
		ElseIf TypeOf f Is dbaoraout Then
			wdb = CType(f, dbaoraout).db
		Else
		End If
		Return wdb

	End Function


	Sub check_toolbar_size_ts()

		set_button_widths()
	End Sub
	''' <summary>
	''' Reapplies the caption to every visible item, not just buttons, then invalidates each one so
	''' it repaints with the current layout.
	''' </summary>
	Sub redraw_buttons()
		For Each ctl As ToolStripItem In ts.Items
			If ctl.Visible Then
				set_button_caption(ctl, ctl.Text, False)
				ctl.Invalidate()
			End If

		Next
	End Sub

	Sub unused_check_toolbar_size()

	End Sub

	Sub save_dbamdi_options()
		' The pieces are joined with no delimiter, so the format is defined by their order and
		' widths; whatever splits the string again must do so by position. The taskbar caption
		' width is padded to two digits, e.g. 7 becomes "07", to keep that width fixed.
		Save_Setting("Options", "Main", oldoptmdialign & optmdisize & set_yn(optmwrap, False) & set_yn(opt_display_windowlist_icon, False) & set_yn(optmdishrink, False) & optmdicap & VB6Format(opt.taskbar_cap_width.value, "00") & optmdialign, False, False, False)

	End Sub


	''' <summary>
	''' Keeps the menu check and the visibility of the toolbar item named "x" in step with the
	''' option, then recomputes button widths because the set of visible items changed.
	''' </summary>
	Sub set_windowlist_icon()
		menwin.Checked = opt_display_windowlist_icon
		ts.Items("x").Visible = opt_display_windowlist_icon
		set_button_widths()

	End Sub

End Class
