' Handles the main MDI window's menus and its window-list toolbar, where each button's buttontag
' links it to a child window, and saves and reopens sessions. Right-clicking the toolbar runs
' show_popup_menu, which stores the clicked button in button_selected; the rename, state and close
' handlers then act on that button's window. A message filter records each child's focused control
' and limits shortcut menus to the active child, and MdiChildActivate puts the focus back.
' SaveSessionToFiles writes one line per open window to a .aqt file, with side files for trees,
' grids and SQL text. OpenSession closes every child first, then rebuilds windows line by line.
Imports System.IO

Partial Friend Class dbamdi
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

#Region "Windows Form Designer generated code "
#End Region
	
    '----- EVENTS FOR MAIN FORM
	
    Public Sub menrename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrename.Click
        ' Any failing step, such as a Tag that is not a buttontag, is skipped silently and the
        ' next statement runs.
        On Error Resume Next
        If button_selected Is Nothing Then Exit Sub
        Dim oldname As String = button_selected.Text
        If Len(oldname) = 0 Then Exit Sub
        ' dbarename_file carries the old name into the dialog and the new name back out; an
        ' unchanged or empty value after the dialog means nothing is renamed.
        dbarename_file = oldname
        dbarename.Text = "Rename Tab"
        dbarename._Label1_0.Text = "Old name"
        dbarename._Label1_1.Text = "New name"
        dbarename.ShowDialog()
        If dbarename_file <> oldname And dbarename_file <> "" Then
            set_button_caption(button_selected, dbarename_file, True)

            ' The button's buttontag.f is the child window that the button stands for.
            Dim f As Form = CType(button_selected.Tag, buttontag).f
            If TypeOf f Is dbatab Then
                Dim db As AQTDatabase = CType(f, dbatab).db
                ' The database's Name is also what SQL windows list, so every dbasql form is
                ' flagged through dbasql_cmbdbs_changed to update its database list.
                db.Name = dbarename_file
                f.Text = get_window_caption(db, 1, "", "")
                Dim sqlforms As Collection = GetSQLForms()
                Dim f2 As dbasql
                For Each f2 In sqlforms
                    f2.dbasql_cmbdbs_changed = True
                Next
            End If

            ' SQL windows take their new name through window_renamed; their database is not
            ' renamed.
            If TypeOf f Is dbasql Then
                CType(f, dbasql).window_renamed = dbarename_file
            End If

        End If

    End Sub

    Public Sub menshrink_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Public Sub menstate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menstate_0.Click, _menstate_1.Click, _menstate_2.Click
        ' The index comes from the clicked item's Tag: 0 normal, 1 minimized, 2 maximized; a Tag
        ' that is not a number gives 0.
        Dim Index As Short = Val(eventSender.tag)
        On Error Resume Next
        If button_selected Is Nothing Then Exit Sub
        Dim f As Form = GetFormFromButton(button_selected)
        If f Is Nothing Then Exit Sub
        Select Case Index
            Case 0
                f.WindowState = FormWindowState.Normal
            Case 1
                f.WindowState = FormWindowState.Minimized
            Case 2
                f.WindowState = FormWindowState.Maximized
        End Select
    End Sub
	
	
    Public Sub mentiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentiles.Click

        ' Works on selected_form, while menst_Click passes the active child to the same dialog.
        dbawin.f = selected_form
        dbawin.Mode = "tile"
        dbawin.ShowDialog()

    End Sub
	
    Public Sub mentit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _mentit_0.Click, _mentit_1.Click
        Dim Index As Short = Val(eventSender.tag)

        ' optmdisize 0 puts each icon above its text and 1 beside it; the option is saved, applied
        ' to every toolbar button, and widths are recomputed because the layout changes button
        ' size.
        optmdisize = Index
        Save_DBAMDI_options()
        

        Dim tsb As ToolStripButton
        For Each tsi As ToolStripItem In ts.Items
            If TypeOf tsi Is ToolStripButton Then
                tsb = CType(tsi, ToolStripButton)
                If optmdisize = 0 Then
                    tsb.TextImageRelation = TextImageRelation.ImageAboveText
                Else
                    tsb.TextImageRelation = TextImageRelation.ImageBeforeText
                End If
            End If
        Next
        set_button_widths()

    End Sub


    Public Sub menwin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menwin.Click
        ' Flips the option, applies it, then persists it.
        opt_display_windowlist_icon = Not opt_display_windowlist_icon
        set_windowlist_icon()
        save_dbamdi_options()
    End Sub
	
    Public Sub mnereg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnereg.Click
        dbareg.ShowDialog()
    End Sub

    ' Windows gives an activated child the focus of its control that last had it; Mono focuses the child's outer
    ' container, so the control that each child had at the last key or click is kept (PreFilterMessage).
    Private child_focus As New Runtime.CompilerServices.ConditionalWeakTable(Of Form, Control)

    ''' <summary>
    ''' Gives the newly active child back the control recorded for it in child_focus; a child never
    ''' clicked or typed in has no entry, and its focus is left alone.
    ''' </summary>
    Private Sub dbamdi_MdiChildActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate
        Dim c As Control = Nothing
        If ActiveMdiChild IsNot Nothing AndAlso child_focus.TryGetValue(ActiveMdiChild, c) Then c.Focus()
    End Sub

    ''' <summary>
    ''' The queued call passes e as the handler's arguments, which dbamdi_MdiChildActivate ignores.
    ''' </summary>
    Private Sub menwint_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles menwint.DropDownItemClicked
        ' Mono activates a window list item's child after this, and raises no MdiChildActivate
        If TypeOf e.ClickedItem Is ToolStripMenuItem AndAlso CType(e.ClickedItem, ToolStripMenuItem).IsMdiWindowListEntry Then BeginInvoke(New EventHandler(AddressOf dbamdi_MdiChildActivate), Me, e)
    End Sub

    ' The control that has, or last had, the focus in f.
    Private Function focused_control(ByVal f As Control) As Control
        ' Follows ActiveControl down through nested containers, e.g. form, then split container,
        ' then text box, and returns the text box; it stops at a non-container or at a container
        ' with no active control, so f itself comes back when nothing inside is active.
        Do While TypeOf f Is ContainerControl AndAlso CType(f, ContainerControl).ActiveControl IsNot Nothing
            f = CType(f, ContainerControl).ActiveControl
        Loop
        Return f
    End Function

    ' Windows runs a shortcut key's menu item in the active MDI child or in this window alone; Mono runs
    ' the first enabled item with the key in any child. While a key is handled the other children's menus
    ' are disabled.
    Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        ' On a key press or left click inside the active child, its focused control is recorded.
        ' The old entry is removed first because ConditionalWeakTable.Add throws when the key is
        ' already present.
        If (m.Msg = &H100 Or m.Msg = &H201) AndAlso ActiveMdiChild IsNot Nothing AndAlso ActiveMdiChild.ContainsFocus Then
            child_focus.Remove(ActiveMdiChild) : child_focus.Add(ActiveMdiChild, focused_control(ActiveMdiChild))
        End If
        If m.Msg = &H100 Or m.Msg = &H104 Then ' WM_(SYS)KEYDOWN
            ' Every child except the active one has its menu drop-downs disabled, so only the
            ' active child's and this window's shortcut items can respond to the key.
            For Each f As Form In MdiChildren
                If f.MainMenuStrip IsNot Nothing Then enable_dropdowns(f.MainMenuStrip.Items, f Is ActiveMdiChild)
            Next
            enable_dropdowns(MainMenu1.Items, True)
            BeginInvoke(New MethodInvoker(AddressOf enable_all_dropdowns)) ' all again once the key is handled (a key that closes a box has no key-up)
        ElseIf m.Msg = &H47 AndAlso Not If(Control.FromHandle(m.HWnd)?.Visible, False) AndAlso Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.Visible And f.ContainsFocus) Then
            ' WM_WINDOWPOSCHANGED of a window closed or hidden with the focus: Windows gives it back to the open modal dialog, else to the active child
            Dim w As Form = If(Application.OpenForms.Cast(Of Form).LastOrDefault(Function(d) d.Modal And d.Visible), Me)
            ' The last visible modal form wins, else this window, whose deepest active control
            ' lies inside the active child.
            Dim c As Control = focused_control(w)
            w.Activate() : c.Focus()
        ElseIf (m.Msg = &H201 Or m.Msg = &H204) AndAlso Not ContainsFocus AndAlso Contains(Control.FromHandle(m.HWnd)) Then
            Activate() ' WM_(L/R)BUTTONDOWN: the focus left with a closed window; Windows gives it back to the active child
        End If
        ' False lets every message go on to its normal handling; the filter only watches and
        ' adjusts state.
        Return False
    End Function

    ''' <summary>
    ''' Undoes enable_dropdowns(…, False) for every child once the queued call runs after the key.
    ''' </summary>
    Private Sub enable_all_dropdowns()
        For Each f As Form In MdiChildren
            If f.MainMenuStrip IsNot Nothing Then enable_dropdowns(f.MainMenuStrip.Items, True)
        Next
    End Sub

    Private Sub enable_dropdowns(ByVal items As ToolStripItemCollection, ByVal enable As Boolean)
        For Each mi As ToolStripMenuItem In items.OfType(Of ToolStripMenuItem)()
            ' Recurses into submenus; items with no drop-down items are left as they are.
            If mi.HasDropDownItems Then mi.DropDown.Enabled = enable : enable_dropdowns(mi.DropDownItems, enable)
        Next
    End Sub
	
	
    Private Sub ts_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        ' Any error jumps to L0, which reports it with the error description.
        On Error GoTo L0

        Dim x As String = "start"

        If TypeOf e.ClickedItem Is ToolStripButton Then
            Dim tsb As ToolStripButton = CType(e.ClickedItem, ToolStripButton)
            Dim button_name As String = tsb.Name
            x = "click-" & e.ClickedItem.Text
            If strLeft(button_name, 1) = "x" Then
                button_name = Mid(button_name, 2)
            End If
            ' Only buttons tagged with a buttontag stand for windows; clicking one marks it
            ' checked and brings its window forward.
            If TypeOf tsb.Tag Is buttontag Then
                Dim f As Form = CType(tsb.Tag, buttontag).f
                set_button_checked_ts(f)
                f.Activate()
            End If
        End If
        Exit Sub

L0:
        err_msg_simple("ts_item_clicked", Err.Description, "")
    End Sub


    Private Sub ts_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ts.MouseDown
        Try
            ' Right press opens the popup (for one button or for the bar); middle press closes the
            ' button's window; left press does nothing here.
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Left
                Case Windows.Forms.MouseButtons.Right
                    If TypeOf (sender) Is ToolStripButton Then
                        show_popup_menu(CType(sender, ToolStripButton))
                    Else
                        show_popup_menu(Nothing)
                    End If
                Case Windows.Forms.MouseButtons.Middle
                    If TypeOf sender.tag Is buttontag Then
                        Dim f As Form = CType(sender.tag, buttontag).f
                        f.Close()
                    End If
            End Select
            ' With the close-button option on, a press in the 16 by 16 pixel area at a button's
            ' top-right corner closes its window.
            If opt.WindowListBarCloseButton.value Then
                If TypeOf (sender) Is ToolStripButton Then
                    Dim c As ToolStripButton = sender
                    ' Distance from the right edge, e.g. width 120 and X 110 gives 10, which with
                    ' Y 5 lies inside the close area.
                    Dim x As Integer = c.Width - e.X
                    If x < 16 And e.Y < 16 Then
                        button_selected = c
                        menbutclose_Click(Nothing, Nothing)
                    End If
                End If
            End If
        Catch ex As Exception
            err_msg_simple("ts_mousedown", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Tracks the same 16 by 16 top-right area as ts_MouseDown, storing the result in
    ''' tag.MouseIsOver.
    ''' </summary>
    Private Sub tb_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If TypeOf (sender) Is ToolStripButton Then
                Dim c As ToolStripButton = CType(sender, ToolStripButton)
                If TypeOf c.Tag Is buttontag Then
                    Dim tag As buttontag = CType(c.Tag, buttontag)
                    Dim x As Integer = c.Width - e.X
                    Dim m_icon As Boolean = (x < 16 And e.Y < 16)
                    ' Acts only when the pointer crosses the area's edge, so repeated moves inside
                    ' it never overwrite SaveToolTip with "Close".
                    If m_icon <> tag.MouseIsOver Then
                        tag.MouseIsOver = m_icon
                        If tag.MouseIsOver Then
                            tag.SaveToolTip = c.ToolTipText
                            c.ToolTipText = "Close"
                        Else
                            c.ToolTipText = tag.SaveToolTip
                        End If
                        ' Repaints the button so its drawing can follow MouseIsOver.
                        c.Invalidate()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' If the pointer leaves while over the close area, the saved tooltip and the flag are reset.
    ''' </summary>
    Private Sub tb_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If TypeOf (sender) Is ToolStripButton Then
                Dim c As ToolStripButton = CType(sender, ToolStripButton)
                If TypeOf c.Tag Is buttontag Then
                    Dim tag As buttontag = CType(c.Tag, buttontag)
                    If tag.MouseIsOver Then
                        c.ToolTipText = tag.SaveToolTip
                        tag.MouseIsOver = False
                        c.Invalidate()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ts.MouseDown
        If (e.Button <> Windows.Forms.MouseButtons.Right) Then Exit Sub
        If TypeOf (sender) Is ToolStripButton Then
            show_popup_menu(Nothing)
        Else
            show_popup_menu(Nothing)
        End If
    End Sub


    Public Sub show_popup_menu(ByVal popup_button As ToolStripButton)
        ' button_selected is shared with the menu handlers; Nothing means the bar itself was
        ' clicked, and the per-window items are hidden.
        button_selected = popup_button
        Dim is_a_form_button As Boolean = (button_selected IsNot Nothing)
        If is_a_form_button Then
            ' Only the states the window is not in stay enabled, e.g. a minimized window offers
            ' Normal and Maximize.
            Dim wstate As FormWindowState = get_window_state(button_selected)
            menstate(0).Enabled = (wstate <> FormWindowState.Normal)
            menstate(1).Enabled = (wstate <> FormWindowState.Minimized)
            menstate(2).Enabled = (wstate <> FormWindowState.Maximized)
        End If

        menxbc.Visible = is_a_form_button
        mensbc.Visible = is_a_form_button
        menbutclose.Visible = is_a_form_button
        menrename.Visible = is_a_form_button
        menrt.Visible = is_a_form_button
        Dim i As Short
        For i = 0 To 2
            menstate(i).Visible = is_a_form_button
        Next

        ' Check marks follow the toolbar's current docking side.
        _menalign_0.Checked = (ts.Dock = DockStyle.Top)
        _menalign_1.Checked = (ts.Dock = DockStyle.Bottom)
        menalign2.Checked = (ts.Dock = DockStyle.Left)
        menalign3.Checked = (ts.Dock = DockStyle.Right)

        ' optmdisize must be 0 or 1; 1 - optmdisize picks the other of the two items.
        mentit(optmdisize).checked = True
        mentit(1 - optmdisize).checked = False
    End Sub


    Private Sub mencas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencas.Click
        LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub

    Private Sub mentv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mentv.Click
        LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub

    Private Sub menth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menth.Click
        LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
    End Sub

    Private Sub menst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menst.Click

        ' Uses the active child, where mentiles_Click uses selected_form.
        dbawin.f = Me.ActiveMdiChild
        dbawin.Mode = "tile"
        dbawin.ShowDialog()

    End Sub

    Sub init_menu()
        Try
            ' One Try covers all steps, so a failing step stops every image after it.
            init_menubar(Me.MainMenu1)
            set_menu_image(Me.menconnect, "conn")
            set_menu_image(Me.mencas, "cascade")
            set_menu_image(Me.menth, "tileh")
            set_menu_image(Me.mentv, "tilev")
            set_menu_image(Me.menab, "info")
            set_menu_image(Me.menhelp, "help")
            set_menu_image(Me.menhelp, "help")
            set_menu_image(Me.menforum, "group")
        Catch ex As Exception
            err_msg_simple("dbamdi > init_menu: ", ex.Message, "")
        End Try
    End Sub

    Private Sub menqs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menqs.Click
        show_help(1)
    End Sub

    Private Sub menwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menwn.Click
        show_help(1396)
    End Sub
    Private Sub mengotow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mengotow.Click
        go_home("H")
    End Sub

    Private Sub menforum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menforum.Click
        go_home("F")
    End Sub

    Private Sub menemail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menemail.Click
        go_home("E")
    End Sub

    Private Sub menup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menup.Click
        Try
            ' Any failure of the dialog is ignored.
            dbaver.ShowDialog(Me)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub menalign2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menalign2.Click
        toolbar_location(2, True)
    End Sub

    Private Sub menalign3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menalign3.Click
        toolbar_location(3, True)
    End Sub

    Public Sub SaveSession(Optional ByVal def As Boolean = False)
        Try
            ' Sessions live in a Sessions folder under the default directory, created if missing.
            Dim sessdir As String = opt.defdir.value & "\Sessions"
            If Not Directory.Exists(sessdir) Then
                Create_Dir_If_Doesnt_Exist(sessdir)
            End If

            Dim fname As String
            ' def writes the fixed aqtDefault.aqt without asking; otherwise the user picks a name,
            ' but side files still go to sessdir.
            If (def) Then
                fname = sessdir & "\aqtDefault.aqt"
                SaveSessionToFiles(fname, sessdir)
            Else
                dlgSave.InitialDirectory = sessdir
                dlgSave.DefaultExt = ".aqt"
                dlgSave.Filter = "AQT (*.aqt)|*.aqt"
                dlgSave.AddExtension = True
                If (dlgSave.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                    Dim filename As String = dlgSave.FileName
                    SaveSessionToFiles(filename, sessdir)
                End If
            End If
        Catch ex As Exception
            err_msg_simple("dbamdi > menSaveSession_Click: ", ex.Message, "")
        End Try
    End Sub

    Public Sub OpenSession(Optional ByVal def As Boolean = False)
        Try
            Dim sessionLines As New Collection
            ' Holds indexes 0 to 100 for the fields of one session line, reused for each line.
            Dim sessvalues(100) As String

            Dim userSessDir As String = opt.defdir.value & "\Sessions"
            If Not Directory.Exists(userSessDir) Then
                Create_Dir_If_Doesnt_Exist(userSessDir)
            End If

            Dim rootname As String
            Dim filename As String

            If (Not (def)) Then
                dlgOpen.InitialDirectory = userSessDir
                dlgOpen.DefaultExt = ".aqt"
                dlgOpen.Filter = "AQT (*.aqt)|*.aqt"
                dlgOpen.AddExtension = True
                If (dlgOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                    ' The chosen file's folder with its trailing backslash, e.g. D:\s\work.aqt
                    ' gives D:\s\, used to find the side files named in sql and data lines.
                    rootname = dlgOpen.FileName.Substring(0, dlgOpen.FileName.LastIndexOf("\") + 1)
                    filename = dlgOpen.FileName
                Else
                    Exit Sub
                End If
            Else
                rootname = userSessDir & "\"
                filename = userSessDir & "\aqtDefault.aqt"
            End If

            Dim f As Form
            ' Every open child is closed first, so a session replaces the current windows rather
            ' than adding to them.
            For Each f In Me.MdiChildren
                CloseForm(f)
            Next

            sessionLines = read_file_lines(filename)
            For Each l As String In sessionLines

                splitup_line_simple_net(l, ",", 100, sessvalues, True, False, False, False, "", False, False)
                Dim i As Short
                For i = 0 To 100
                    ' Quotes are stripped from all 101 entries, including ones the split did not
                    ' fill.
                    sessvalues(i) = removechar(sessvalues(i), """", False)
                Next

                ' The first field names the window kind as SaveSessionToFiles writes it; lines of
                ' any other kind are skipped.
                Select Case sessvalues(0)
                    Case "db" : OpenSessionDB(sessvalues)
                    Case "sql" : OpenSessionSQL(sessvalues, rootname)
                    Case "qb" : OpenSessionQB(sessvalues)
                    Case "data" : OpenSessionData(sessvalues, rootname)
                End Select

            Next

        Catch ex As Exception
            err_msg_simple("dbamid > OpenToolStripMenuItem_Click: ", ex.Message, "")

        End Try

    End Sub

#Region "SaveSession"

    Private Sub SaveSessionToFiles(ByVal fileName As String, ByVal sessdir As String)
        Dim stmSession As System.IO.StreamWriter = Nothing
        Try

            ' Takes the text from the last backslash, e.g. "\work.aqt"; the two Replace calls then
            ' leave "work", which prefixes every side file.
            Dim sessname As String = fileName.Substring(fileName.LastIndexOf("\"), fileName.Length - fileName.LastIndexOf("\"))
            Dim stylesheet As String = ""
            sessname = sessname.Replace(".aqt", "")
            sessname = sessname.Replace("\", "")

            ' False overwrites any existing session file.
            stmSession = My.Computer.FileSystem.OpenTextFileWriter(fileName, False)

            ' Per-kind counters number the side files, e.g. the second database tab of session
            ' work writes work_db2t.txt and work_db2g.txt.
            Dim cnt_db As Short = 0
            Dim cnt_sql As Short = 0
            Dim cnt_qb As Short = 0
            Dim cnt_data As Short = 0

            Dim f As dbatab
            Dim f_sql As dbasql
            Dim f_qb As dbagui
            Dim f_data As dbadata

            Dim f_lay As String

            Dim DBdata As String
            Dim DBlayout As String
            Dim SQLfile As String
            Dim SQLdata As String
            Dim QBfile As String
            Dim DATAfile As String
            Dim DATAdb As String


            ' This walks every open form of the application, not only MDI children, and matches on
            ' Form.Name. It walks a copy: under Mono the message box that grid_write shows is a form
            ' that joins OpenForms, which would end the walk after the first results window.
            For Each m_form As Form In My.Application.OpenForms.Cast(Of Form).ToList()
                If m_form.Name = "dbatab" Then
                    cnt_db = cnt_db + 1
                    f = CType(m_form, dbatab)
                    Dim db As AQTDatabase = f.db

                    DBdata = sessdir & "\" & sessname & "_db" & cnt_db.ToString & "t.txt"
                    DBlayout = sessdir & "\" & sessname & "_db" & cnt_db.ToString & "g.txt"
                    SaveSessionDB(f, DBdata, DBlayout)

                    ' Encrypt the password in the connect string
                    Dim connstr As String = db.dbobj.ConnectString
                    ' Adding 4 skips "PWD" and the next character; a missing "PWD" gives -1 + 4 =
                    ' 3, which the test below rejects. For "DSN=x;PWD=abc;UID=u", PWD is at 6, so
                    ' the value starts at 10 and ends at the ";" at 13, giving "abc". The search
                    ' is case-sensitive.
                    Dim pwd_index As Integer = connstr.LastIndexOf("PWD") + 4
                    If pwd_index > 3 Then
                        Dim pwd_end As Integer = connstr.IndexOf(";", pwd_index)
                        ' A password at the end of the string runs to its last character.
                        If pwd_end < 0 Then pwd_end = connstr.Length
                        Dim pwd As String = connstr.Substring(pwd_index, pwd_end - pwd_index)
                        ' The password text is replaced in place by do_enc's result, keeping the
                        ' rest of the string.
                        Dim connstring As String = do_enc(pwd, 1)
                        connstr = connstr.Remove(pwd_index, pwd_end - pwd_index)
                        connstr = connstr.Insert(pwd_index, connstring)
                    Else
                        ' A connect string with no password part is written to the session as
                        ' it is, and OpenSessionDB connects with it unchanged. One that holds a
                        ' password under another keyword or case is written as an empty field.
                        If InStr(1, connstr, "PWD", CompareMethod.Text) > 0 Or InStr(1, connstr, "PASSWORD", CompareMethod.Text) > 0 Then connstr = ""
                    End If

                    ' Fields: quoted connect string, database base name, tree file, grid file;
                    ' OpenSessionDB reads them in this order.
                    stmSession.WriteLine("db,""" & connstr & """," & enquote(db.basename, ",", """", """") & "," & enquote(DBdata, ",", """", """") & "," & enquote(DBlayout, ",", """", """"))
                End If

                If m_form.Name = "dbasql" Then
                    f_sql = CType(m_form, dbasql)
                    cnt_sql = cnt_sql + 1
                    ' The SQL text file is stored by name only and found again under the opened
                    ' session's folder.
                    SQLfile = sessname & "_sql" & cnt_sql.ToString & "t.txt"
                    SQLdata = sessname & "_sql_g"
                    Dim savesqlgrid As String = sessdir & "\" & SQLfile
                    Dim savesqlsql As String = sessdir & "\"
                    Dim db As AQTDatabase = f_sql.db
                    ' Fields: database name, SQL file, grid file prefix, query name and time, list
                    ' box position, show-data flag, number of result tabs.
                    stmSession.WriteLine("sql," & db.Name & "," & enquote(SQLfile, ",", """", """") & "," & enquote(SQLdata, ",", """", """") & "," & enquote(f_sql.queryname, ",", """", """") & "," & enquote(f_sql.querytime, ",", """", """") & "," & f_sql.listboxpos.ToString & "," & f_sql.showdata.ToString & "," & f_sql.tcgrid.TabPages.Count.ToString)
                    SaveSessionSQL(f_sql, savesqlgrid, savesqlsql, SQLdata)
                End If

                If m_form.Name = "dbagui" Then
                    f_qb = CType(m_form, dbagui)
                    cnt_qb = cnt_qb + 1
                    ' The qb line holds the full path of the file with the builder's SQL text.
                    QBfile = sessname & "_qb" & cnt_qb.ToString & ".txt"
                    Dim savesqlqb As String = sessdir & "\" & QBfile
                    stmSession.WriteLine("qb," & f_qb.db.Name & "," & savesqlqb & "," & f_qb.queryname & "," & f_qb.querytime)
                    SaveSessionQB(m_form, savesqlqb)
                End If

                If m_form.Name = "dbadata" Then
                    f_data = CType(m_form, dbadata)
                    cnt_data = cnt_data + 1
                    ' Only the file name goes into the line; OpenSessionData puts the session
                    ' folder in front of it.
                    DATAdb = sessname & "_data" & cnt_data.ToString & ".txt"
                    stmSession.WriteLine("data," & DATAdb)
                    DATAfile = sessdir & "\" & DATAdb
                    f_lay = sessdir & "\" & sessname & "_data" & cnt_data.ToString & "_layout.txt"
                    ' A window with no stylesheet of its own is saved with the default stylesheet
                    ' option.
                    If CType(m_form, dbadata).stylesheet = "" Then
                        stylesheet = opt.stylesheet_name.value
                    Else
                        stylesheet = CType(m_form, dbadata).stylesheet
                    End If
                    Dim res As String = grid_save_state_net(f_data.GetXG(), f_data.groupcals, f_data.groupcalsTxtRow, f_data.groupcalsText, stylesheet, f_data.GetGroupByRowVisible, f_data.GetXG.RowSelectorPane.Visible, Not (f_data.grid_varh), f_data.groupcalsShowWhenCollapsed, f_data.cellhighlights, f_data.cellhighlight_onlyshow)
                    ' The grid state is written to the layout file first, and its path is then
                    ' passed to grid_write with the data file.
                    save_file(f_lay, res, False, True, False, False, False, False)
                    f_data.grid_write(f_data.db, f_data.dbadata_dbname, f_data.GetXG(), DATAfile, f_lay)


                End If
            Next
            stmSession.Close()
        Catch ex As Exception
            err_msg_simple("dbamdi > SaveSession: ", ex.Message, "")
        Finally
            If stmSession IsNot Nothing Then stmSession.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Any error is caught here, so SaveSessionToFiles still writes the db line when a side file
    ''' fails.
    ''' </summary>
    Private Sub SaveSessionDB(ByVal f As dbatab, ByVal TVfilename As String, ByVal DBGridFileName As String)
        Try

            ' Tree View
            Dim stmTV As System.IO.StreamWriter
            stmTV = My.Computer.FileSystem.OpenTextFileWriter(TVfilename, False)
            ' Exports from the tree's first root node, so a tree with no nodes raises an error
            ' that is reported.
            tv_export(f.tv.Nodes(0), stmTV)
            stmTV.Close()

            ' Export Data File
            Dim stmXP As System.IO.StreamWriter
            stmXP = My.Computer.FileSystem.OpenTextFileWriter(DBGridFileName, False)
            stmXP.WriteLine(grid_export(f.getxgtab, ";", vbCrLf, True))
            stmXP.Close()

        Catch ex As Exception
            err_msg_simple("dbamdi > SaveSessionDB: ", ex.Message, "")

        End Try
    End Sub

    Private Sub SaveSessionSQL(ByVal f As dbasql, ByVal SQLtxtFileName As String, ByVal SqlGridFilePath As String, ByVal SQLGridName As String)
        Try

            ' Save SQL text
            Dim stmSQL As System.IO.StreamWriter
            stmSQL = My.Computer.FileSystem.OpenTextFileWriter(SQLtxtFileName, False)
            Dim l As String
            ' The editor text is written one line at a time.
            For Each l In f.ec.Lines
                stmSQL.WriteLine(l)
            Next
            stmSQL.Close()

            Dim stmSQLGrid As System.IO.StreamWriter
            Dim i As Integer = 1
            ' One grid file per result tab, numbered from 1 as prefix plus number plus ".txt";
            ' each page's Tag holds its grid control.
            For Each m_page As TabPage In f.tcgrid.TabPages
                Dim fullname As String = SqlGridFilePath & SQLGridName & i.ToString & ".txt"
                stmSQLGrid = My.Computer.FileSystem.OpenTextFileWriter(fullname, False)
                Dim sqlgrid = CType(m_page.Tag, Xceed.Grid.GridControl)
                stmSQLGrid.WriteLine(grid_export(sqlgrid, ";", vbCrLf, True))
                stmSQLGrid.Close()
                i = i + 1
            Next

        Catch ex As Exception
            err_msg_simple("dbamdi > SaveSessionSQL: ", ex.Message, "")
        End Try
    End Sub

    Private Sub SaveSessionQB(ByVal f As Windows.Forms.Form, ByVal QBtxtFileName As String)
        Try

            Dim stmSQL As System.IO.StreamWriter
            stmSQL = My.Computer.FileSystem.OpenTextFileWriter(QBtxtFileName, False)

            Dim l As String
            For Each l In CType(f, dbagui).txtsql.Lines
                stmSQL.WriteLine(l)
            Next
            stmSQL.Close()

        Catch ex As Exception
            err_msg_simple("dbamdi > SaveSessionQB: ", ex.Message, "")

        End Try
    End Sub

#End Region


#Region "Open Session"

    Private Sub OpenSessionData(ByVal sessvalues As String(), ByVal userSessDir As String)
        Try
            ' The second field of a data line is a bare file name, joined to the folder the
            ' session was opened from.
            Dim f_data_file As String = userSessDir & sessvalues(1)
            Module2.show_saved_results(f_data_file, True, False)
        Catch ex As Exception
            err_msg_simple("dbamdi > OpenSession: ", ex.Message, "")
        End Try
    End Sub
#End Region

End Class
