'dbamdi.frm - AQT main MDI form.  Menus, toolbars

Partial Friend Class dbamdi
    Inherits System.Windows.Forms.Form

    '-- forms collection find windows by name get form with name

    Public Sub show_oracle_dbms(ByRef db As AQTDatabase)

        On Error GoTo show_oracle_dbms_err

        Dim f As dbaoraout
        Dim Form_Renamed As Form
        For Each Form_Renamed In My.Application.OpenForms
            If Form_Renamed.Name = "dbaoraout" Then
                f = Form_Renamed
                ' An existing Oracle output window for the same database is reused, which skips
                ' creating it and calling setvars. Either way it is shown and brought to the
                ' front.
                If Equals(f.db, db) Then
                    GoTo show_oracle_dbms_out
                End If
            End If
        Next Form_Renamed

        f = New dbaoraout
        f.setvars(db)
show_oracle_dbms_out:

        f.Show() '
        f.Activate()

        Exit Sub
show_oracle_dbms_err:
        err_msg_simple("show_oracle_dbms", Err.Description, "")

    End Sub

    Public Function get_admin_windows() As String
        On Error Resume Next

        get_admin_windows = ""
        Dim Form_Renamed As Form
        For Each Form_Renamed In My.Application.OpenForms
            If strLeft(Form_Renamed.Name, 3) = "adm" Then
                ' Returns the captions of all open forms whose name starts with "adm", one per
                ' line. On an error it returns whatever was gathered so far.
                get_admin_windows = concat(get_admin_windows, Form_Renamed.Text, vbCrLf)
            End If
        Next Form_Renamed
    End Function

    Public Sub database_connect(Optional ByRef recdbs As DB_list_type = Nothing, Optional ByVal newconnect As Boolean = False, Optional ByVal ShowInPanel As Boolean = False)

        Try
            Dim errortext As String
            errortext = ""
            If dbug Then mod_trace("Timing - about to connect", "", "", "", "", "", "", "", "")
            newtab = Nothing
            If recdbs Is Nothing Then
                If ShowInPanel Then
                    dbaconnect2.dbamdi_subform = True
                    ' TopLevel has to be False before Parent is set, because Windows Forms will
                    ' not add a top-level form as a child control. The panel form is then
                    ' borderless at a fixed 827 by 650 inside this window.
                    dbaconnect2.TopLevel = False
                    dbaconnect2.Width = 827
                    dbaconnect2.Height = 650
                    dbaconnect2.Parent = Me
                    dbaconnect2.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                    Signon_Size(dbaconnect2)
                    dbaconnect2.Show()
                Else
                    dbaconnect2.dbamdi_subform = False
                    dbaconnect2.TopLevel = True
                    dbaconnect2.Parent = Nothing
                    dbaconnect2.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
                    dbaconnect2.ShowDialog()
                End If
            Else
                If recdbs.connect_string = "" Then

                    ' Without a connect string, the stored fields are used and the saved password
                    ' is passed through do_dec first.
                    errortext = do_connect("", recdbs.dbs, recdbs.uid, do_dec(recdbs.pwd), recdbs.database, recdbs.prompt_type, Me, Nothing, False, False, recdbs.oracle_priv, False, "", "", "", Nothing, "", Nothing, False)
                Else
                    ' With a connect string, recdbs.database goes in the second argument and the
                    ' user and password are left empty.
                    errortext = do_connect(recdbs.connect_string, recdbs.database, "", "", "", recdbs.prompt_type, Me, Nothing, False, False, "", False, "", "", "", Nothing, "", Nothing, False)
                End If
                If errortext <> "" Then
                    MsgBox("Error connecting to " & recdbs.dbs & vbCrLf & errortext)

                End If

            End If
        Catch ex As Exception
            err_msg_simple("database_connect", ex, "")
        End Try
    End Sub
    Public Sub do_unload(ByRef f As System.Windows.Forms.Form)

        Try

            Dim sbutt As System.Windows.Forms.ToolStripItem

            sbutt = GetButtonFromForm(f)
            If sbutt IsNot Nothing Then
                ts.Items.Remove(sbutt)
                check_toolbar_size_ts()
            End If
            ' Lets pending window messages run before the toolbar count is checked.
            Application.DoEvents()
            ' One remaining toolbar item is treated as no child window buttons left. The button is
            ' removed first so that this count already excludes the closing form.
            If opt.close_when_all_windows_closed.value And ts.Items.Count = 1 Then
                window_save_positions()
                End
            End If
            set_caption()
            ' The sign-on panel reopens only when the last window closes while the program keeps
            ' running. On shutdown the button stays in place, so this branch is skipped.
            If ts.Items.Count = 1 And Not ClosingAQT Then
                'item was not removed from ts if closing the AQT so that we don't reconnect at the end.
                'If closing AQT, ts will already have no items if no previous connections that were needing to close
                database_connect(Nothing, False, True)

            End If
        Catch ex As Exception

        End Try

    End Sub


    Public Function get_window_state(ByRef button As ToolStripButton) As FormWindowState
        Dim f As Form
        f = GetFormFromButton(button)
        If f IsNot Nothing Then Return f.WindowState
        Return FormWindowState.Normal

    End Function
    Public Function getform(ByRef getnew As Boolean, ByRef shortname As String, ByRef longname As String, ByRef button_caption As String, ByVal parent_button_id As String) As dbadata
        'get form and then add a button to the menu

        Dim sbutt As ToolStripButton
        Dim f As dbadata 'form
        'find a form that is not used
        On Error GoTo L1
        If getnew = False Then
            Dim sbutt2 As ToolStripItem
            Dim use_this_form As Boolean
            For Each mf As Form In Me.MdiChildren
                If mf.Name = "dbadata" Then
                    f = mf
                    If opt.linkdatawindow.value Then
                        use_this_form = f.dbadata_dbasql Is Nothing And f.dbadata_dbagui Is Nothing
                    Else
                        use_this_form = True
                    End If

                    ' A data window is reused only when it is not locked, not in update mode and
                    ' has no row window open. With linkdatawindow on, it must also have no SQL or
                    ' GUI window linked.
                    If Not f.dbadata_locked And Not f.upd_mode And Not f.dbarow_window_open And use_this_form Then

                        getform = mf
                        sbutt2 = GetButtonFromForm(f)
                        If sbutt2 IsNot Nothing Then
                            sbutt = sbutt2
                        Else
                            ' A reused form with no toolbar button is returned as is, and its
                            ' caption and tooltip are left unchanged.
                            Return getform
                        End If

                        GoTo L0 ' go to to set toolbar caption 
                    End If
                End If
            Next mf
        End If
        'form not found, create it
        getform = New dbadata
        dbadata_seq = dbadata_seq + 1
        ' The button is read back from getform.sbutt after add_button, so the caption code below
        ' works on the new form's button.
        getform.button_id = add_button(getform, "table", button_caption, "G", dbadata_seq, getform.sbutt, parent_button_id)
        sbutt = getform.sbutt
L0:
        'link form and button
        set_button_caption(sbutt, button_caption, False)
        sbutt.ToolTipText = shortname
        check_toolbar_size_ts()
        Exit Function
L1:
        ' After an error the function returns whatever getform held at that point, which may be
        ' Nothing.
        err_msg_simple("getform", Err.Description, "")
    End Function

    Public Sub set_button_caption(ByVal sbutt As ToolStripItem, ByVal caption As String, Optional ByVal ignoremaxwidth As Boolean = False)
        If ignoremaxwidth Then
            sbutt.Text = caption 'if we limit width here, then we won't be able to drag and change the width of the button to be more than program default.
        Else
            ' The caption is cut to taskbar_cap_width characters. Left returns the whole string
            ' when it is shorter.
            sbutt.Text = Strings.Left(caption, opt.taskbar_cap_width.value)
        End If
        If TypeOf sbutt.Tag Is buttontag Then
            Dim bt As buttontag = sbutt.Tag
            Dim textsize As Size = TextRenderer.MeasureText(sbutt.Text, ts.Font)
            bt.textsize = CShort(textsize.Width)
            ' Button width is 20 plus the measured text width, with 20 more when the close button
            ' option is on. For example, 60 pixel text gives 80, or 100 with the close button.
            ' Height is always 20.
            bt.originalsize = 20 + bt.textsize
            If opt.WindowListBarCloseButton.value Then bt.originalsize += 20
            sbutt.Size = New Size(CInt(bt.originalsize), 20)

            set_button_widths()

        End If


    End Sub
    Public Function getform_with_name(ByRef form_name As String) As Form
        'check if form name still exists eg a footnote form
        On Error Resume Next
        Dim Form_Renamed As Form
        Dim fnew As Form
        fnew = Nothing
        For Each Form_Renamed In My.Application.OpenForms
            If Form_Renamed.Name = form_name Then
                ' Returns the first open form whose name matches exactly, and Nothing when there
                ' is none.
                getform_with_name = Form_Renamed
                Exit Function
            End If
        Next Form_Renamed

        Return fnew

    End Function
    Public Function getsqlform(Optional ByRef getnew As Boolean = 0, Optional ByRef cancreatenew As Boolean = True) As dbasql

        'get form and then add a button to the menu

        'find a form that is not used
        '** for now we will not check if selected index changed - will check if user selects table - would have to use a timer and that's some overhead
        'not the new procedure
        If getnew = False And Not opt.newsqlwindow.value Then
            For Each mf As Form In Me.MdiChildren
                If mf.Name = "dbasql" Then
                    getsqlform = mf
                    ' The first SQL window is reused unless linkdatawindow is on and the window is
                    ' already tied to a data window.
                    If opt.linkdatawindow.value = False Or getsqlform.dbasql_dbadata Is Nothing Then
                        Exit Function
                    End If
                End If
            Next mf
        End If
        ' With cancreatenew False, the result is the last SQL window examined in the loop, or
        ' Nothing when there is none.
        If Not cancreatenew Then  'false if we are calling this function only to position existing windows.
            Exit Function
        End If
        getsqlform = New dbasql

        'get a number for the form - otherwise we get problems with StoreColumnSettings of form name are not unique
        Dim curr_value As Short
        Dim max_value As Short
        max_value = 0
        For Each mf As Form In Me.MdiChildren
            If mf.Name = "dbasql" Then
                curr_value = CType(mf, dbasql).dbasql_num
                If curr_value > max_value Then max_value = curr_value
            End If
        Next mf
        ' The number is one above the highest in use, so gaps are not refilled. For example,
        ' windows numbered 1 and 3 give 4.
        getsqlform.dbasql_num = max_value + 1

    End Function

    Public Function getguiform(Optional ByRef getnew As Boolean = 0, Optional ByRef cancreatenew As Boolean = True) As dbagui

        'getgui form and then add a button to the menu

        'find a form that is not used
        'not the new procedure
        If getnew = False And Not opt.newguiwindow.value Then
            For Each mf As Form In Me.MdiChildren
                If mf.Name = "dbagui" Then
                    getguiform = mf
                    If opt.linkdatawindow.value = False Or getguiform.dbadata_form Is Nothing Then Exit Function
                End If
            Next mf
        End If
        ' With cancreatenew False and no reusable GUI window, Nothing is returned.
        If cancreatenew Then
            getguiform = New dbagui
        End If

    End Function



    Public Sub CloseSQLLinkToGuiWindow(ByVal fsql As dbasql)
        Dim fgui As dbagui
        For Each mf As Form In Me.MdiChildren
            If mf.Name = "dbagui" Then
                fgui = CType(mf, dbagui)
                ' Every GUI window pointing at this SQL form loses its link, not just the first
                ' one found.
                If Equals(fgui.dbasql_form, fsql) Then
                    fgui.dbasql_form = Nothing
                    fgui = Nothing  'only store one sql form for each gui form
                End If
            End If
        Next mf
    End Sub

    Public Sub CloseSQLLinkToDataWindow(ByVal fsql As dbasql)
        'close all dbadata windows that are linked to the sql screen.
        Dim fdata As dbadata
        Try
            For Each mf As Form In GetDataForms()
                fdata = CType(mf, dbadata)
                If Equals(fdata.dbadata_dbasql, fsql) Then fdata.dbadata_dbasql = Nothing
            Next mf

        Catch ex As Exception

        End Try

    End Sub
    '------------------------------------------
    'Window list functions
    '-----------------------------------------

    Public Function GetFormFromButton(ByVal tb As ToolStripButton) As Form
        If TypeOf tb.Tag Is buttontag Then Return CType(tb.Tag, buttontag).f Else Return Nothing
    End Function
    Public Function GetButtonFromForm(ByVal f As Form) As System.Windows.Forms.ToolStripItem
        For Each sitem As System.Windows.Forms.ToolStripItem In ts.Items
            ' Items with no buttontag are skipped, so fixed toolbar items never match a form.
            If sitem.Tag Is Nothing Then
                'do nothing
            ElseIf TypeOf sitem.Tag Is buttontag Then
                Dim bt As buttontag = CType(sitem.Tag, buttontag)
                If Equals(bt.f, f) Then Return sitem
            End If
        Next

        Return Nothing
    End Function
    Public Sub unused_closefindform()
    End Sub

    Public Function is_form_active(ByRef f As Form) As Boolean
        Dim sbutt As ToolStripItem
        sbutt = GetButtonFromForm(f)
        Return sbutt IsNot Nothing
    End Function

    Public Sub unused_register_sg20()
        Exit Sub
    End Sub


    Public Sub resize_buttons()
        Exit Sub
    End Sub
    Private Sub set_button_checked_ts(ByRef f As Form) 'actually change the colours, wheras checkbutton just checks the check box on the button
        ' The flag stays True while buttons are updated, so handlers that check it can tell these
        ' changes came from code.
        keypress_Renamed = True
        Dim sbutt As ToolStripButton
        For Each sitem As System.Windows.Forms.ToolStripItem In ts.Items
            If TypeOf sitem.Tag Is buttontag Then
                If TypeOf sitem Is ToolStripButton Then
                    sbutt = sitem
                    Dim bt As buttontag = sitem.Tag
                    ' Only the button of the given form ends up checked. Colours change only when
                    ' the system colour option is on.
                    sbutt.Checked = Equals(bt.f, f)
                    'Check Option for using System or normal colours
                    If opt IsNot Nothing Then
                        If opt.UseSystemColors.value Then
                            If sbutt.Checked Then
                                sbutt.ForeColor = SystemColors.HighlightText
                            Else
                                sbutt.ForeColor = SystemColors.WindowText
                            End If
                        End If
                    End If
                End If
            End If
        Next sitem
        keypress_Renamed = False

    End Sub


    Public Sub set_caption(Optional ByRef db As AQTDatabase = Nothing)
        Dim title As String
        Try
            If ts.Items.Count = 0 Then
                ' Zero toolbar items shows the welcome title. A database with an empty name falls
                ' back to "AQT".
                title = "Welcome to " & AQT_Version()
            Else
                If db Is Nothing Then
                    title = "AQT"
                Else
                    title = db.Name
                    If db.Name = "" Then title = "AQT"
                End If
            End If
            Me.Text = title
            ' The options menu shows only when one item remains, and the connect menu only when
            ' there are more.
            menopt.Visible = ts.Items.Count = 1
            menconnect.Visible = ts.Items.Count > 1
        Catch ex As Exception
            err_msg_simple("dbamdi > set_caption: ", ex.Message, "")
        End Try
    End Sub
    Public Sub set_dbadata_caption(ByRef f As dbadata, ByRef shortname As String, ByRef button_caption As String)
        f.SetButtonCaption(button_caption, shortname)
    End Sub

    Public Sub set_dbexplorer_font()
        'OLD 2002 ignore
        On Error Resume Next
        Dim f As dbatab
        Dim Form_Renamed As Form
        For Each Form_Renamed In Me.MdiChildren
            If Form_Renamed.Name = "dbatab" Then
                f = Form_Renamed
                f.setfont()
            End If
        Next Form_Renamed
    End Sub
    Public Sub set_dbadata_font()
        For Each dataform As dbadata In GetDataForms()
            dataform.change_font(opt.dbadata_fontname.value, opt.dbadata_fontsize.value, opt.dbadata_fontscript.value)
        Next dataform
    End Sub

    Public Sub reset_dbadata_colwidths()
        On Error Resume Next
        For Each dataform As dbadata In GetDataForms
            dataform.reapply_colwidths_on_refresh = False
        Next dataform
    End Sub

    Public Sub set_style()
    End Sub

    Public Sub setactive(ByVal f As Form)
        set_button_checked_ts(f)

    End Sub
    Public Sub unloadall()
        Me.Close()
        End
    End Sub

    Private Sub MDIForm_Initialize_Renamed()
        keypress_Renamed = False 'flag for keypress event getting selected index change before keydown
        tbstyle = 0
        displaymode = 0
    End Sub

End Class
