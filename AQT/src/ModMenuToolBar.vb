Module ModMenuToolBar

    '-- Toolbars and menus. A window's toolbar is built from its tool list, kept in the settings
    '-- (section "Toolbars", key the toolbar id) as "list;caption mode;version", or its default.
    '-- Each entry of the list is "key[:type[:show[:vis[:right]]]]": the key names the button and
    '-- its image in dbamdi.imglAQT; type d button (the default), a drop-down, r split button,
    '-- l label, c combo box; show 0 leaves it off the bar (2: always shown); vis 0 hides it
    '-- until the window shows it; right 1 puts it at the right. An empty entry or "s" is a
    '-- separator. Caption modes: 0 images, 1 images and captions, 2 captions, 3 captions under
    '-- the images.

    '--Items the user has taken off a toolbar; the window's code does not show them again.
    Private user_hidden As New HashSet(Of ToolStripItem)

    '--The captions the toolbars were built with, by toolbar id and key.
    Private tool_captions As New Dictionary(Of String, String)

    Public Class Toolstrip_Colors
        Inherits ProfessionalColorTable
        Public Overrides ReadOnly Property ToolStripGradientBegin As Color
            Get
                Return SystemColors.ControlLightLight
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
            Get
                Return SystemColors.Control
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientEnd As Color
            Get
                Return SystemColors.Control
            End Get
        End Property
    End Class

    Public Class toolstrip_noborder_renderer
        Inherits ToolStripSystemRenderer
        Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
        End Sub
    End Class

    '--The items named name, the drop-downs searched too (Mono's Items.Find does not look into them).
    Private Function find_items(ByVal items As ToolStripItemCollection, ByVal name As String) As ToolStripItem()
        Dim l As New List(Of ToolStripItem)
        For Each it As ToolStripItem In items
            If StrComp(it.Name, name, CompareMethod.Text) = 0 Then l.Add(it)
            If TypeOf it Is ToolStripDropDownItem Then l.AddRange(find_items(CType(it, ToolStripDropDownItem).DropDownItems, name))
        Next
        Return l.ToArray()
    End Function

    Private Function find_item(ByVal ts As ToolStrip, ByVal name As String) As ToolStripItem
        If ts Is Nothing Then Return Nothing
        Dim found() As ToolStripItem = find_items(ts.Items, name)
        If found.Length = 0 Then Return Nothing
        Return found(0)
    End Function

    Public Sub butt_setenabled(ByVal ts As ToolStrip, ByVal name As String, ByVal enabled As Boolean)
        Dim b As ToolStripItem = find_item(ts, name)
        If b IsNot Nothing Then b.Enabled = enabled
    End Sub

    Public Sub butt_setvis(ByVal ts As ToolStrip, ByVal name As String, ByVal vis As Boolean)
        Dim b As ToolStripItem = find_item(ts, name)
        If b IsNot Nothing AndAlso Not user_hidden.Contains(b) Then b.Visible = vis
    End Sub

    '--Shows or hides a button and the separator just before it.
    Public Sub butt_setvis_sep(ByVal ts As ToolStrip, ByVal name As String, ByVal vis As Boolean)
        Dim b As ToolStripItem = find_item(ts, name)
        If b Is Nothing OrElse b.Owner Is Nothing Then Exit Sub
        butt_setvis(ts, name, vis)
        Dim i As Integer = b.Owner.Items.IndexOf(b)
        If i > 0 AndAlso TypeOf b.Owner.Items(i - 1) Is ToolStripSeparator Then b.Owner.Items(i - 1).Visible = vis
    End Sub

    '--True when the button is on the bar and shown (Available is set even while the window is hidden).
    Public Function butt_isvis(ByVal ts As ToolStrip, ByVal name As String) As Boolean
        Dim b As ToolStripItem = find_item(ts, name)
        Return b IsNot Nothing AndAlso b.Available
    End Function

    Public Sub butt_setchecked(ByVal ts As ToolStrip, ByVal name As String, ByVal chk As Boolean)
        Dim b As ToolStripItem = find_item(ts, name)
        If TypeOf b Is ToolStripButton Then
            CType(b, ToolStripButton).Checked = chk
        ElseIf TypeOf b Is ToolStripMenuItem Then
            CType(b, ToolStripMenuItem).Checked = chk
        End If
    End Sub

    Public Sub butt_settext(ByVal ts As ToolStrip, ByVal name As String, ByVal text As String)
        Dim b As ToolStripItem = find_item(ts, name)
        If b Is Nothing Then Exit Sub
        If b.DisplayStyle = ToolStripItemDisplayStyle.Image Then
            b.ToolTipText = text
        Else
            b.Text = text
        End If
    End Sub

    Public Function get_image(ByVal key As String) As Image
        If key = "" OrElse Not dbamdi.imglAQT.Images.ContainsKey(key) Then Return Nothing
        Return dbamdi.imglAQT.Images(key)
    End Function

    Public Sub menu_set_image(ByVal item As ToolStripItem, ByVal key As String)
        Dim img As Image = get_image(key)
        If item IsNot Nothing AndAlso img IsNot Nothing Then item.Image = img
    End Sub

    '--A menu item added to a drop-down of a toolbar (or to a menu item).
    Public Function add_toolbar_dropdownitem(ByVal parent As ToolStripDropDownItem, ByVal text As String, ByVal imagekey As String,
                                             ByVal name As String, Optional ByVal checked As Boolean = False,
                                             Optional ByVal tooltip As String = "", Optional ByVal visible As Boolean = True) As ToolStripMenuItem
        Dim mi As New ToolStripMenuItem(text)
        mi.Name = name
        mi.Checked = checked
        mi.ToolTipText = tooltip
        menu_set_image(mi, imagekey)
        parent.DropDownItems.Add(mi)
        mi.Visible = visible
        Return mi
    End Function

    Public Function add_toolbar_dropdown_separator(ByVal parent As ToolStripDropDownItem, ByVal name As String, Optional ByVal visible As Boolean = True, Optional ByVal right As Boolean = False) As ToolStripSeparator
        Dim s As New ToolStripSeparator
        s.Name = name
        parent.DropDownItems.Add(s)
        s.Visible = visible
        Return s
    End Function

    '--A drop-down button added to a toolbar.
    Public Function add_toolbar_dropdown(ByVal ts As ToolStrip, ByVal text As String, ByVal imagekey As String, ByVal tooltip As String,
                                         Optional ByVal visible As Boolean = True, Optional ByVal showcaption As Short = 0,
                                         Optional ByVal name As String = "", Optional ByVal right As Boolean = False) As ToolStripDropDownButton
        Dim b As New ToolStripDropDownButton(text)
        b.Name = name
        b.ToolTipText = tooltip
        menu_set_image(b, imagekey)
        set_display_style(b, showcaption)
        If right Then b.Alignment = ToolStripItemAlignment.Right
        ts.Items.Add(b)
        b.Visible = visible
        Return b
    End Function

    Public Function add_contextmenustrip_item(ByVal cm As ContextMenuStrip, ByVal text As String, ByVal imagekey As String,
                                              ByVal tooltip As String, ByVal name As String) As ToolStripMenuItem
        Dim mi As New ToolStripMenuItem(text)
        mi.Name = name
        If name <> "" Then mi.Tag = name
        mi.ToolTipText = tooltip
        menu_set_image(mi, imagekey)
        cm.Items.Add(mi)
        Return mi
    End Function

    Public Function add_menuitem_item(ByVal parent As ToolStripMenuItem, ByVal text As String, ByVal imagekey As String,
                                      ByVal tooltip As String, ByVal name As String, Optional ByVal tag As String = "") As ToolStripMenuItem
        Dim mi As ToolStripMenuItem = add_toolbar_dropdownitem(parent, text, imagekey, name, False, tooltip, True)
        If tag <> "" Then mi.Tag = tag
        Return mi
    End Function

    '--A status message in red when it tells of an error.
    Public Sub set_toolstrip_color(ByVal lbl As ToolStripItem)
        If InStr(lbl.Text, "error", CompareMethod.Text) > 0 Then
            lbl.ForeColor = Color.Red
        Else
            lbl.ForeColor = SystemColors.ControlText
        End If
    End Sub

    '--The style of the toolbars that the options choose: c classic, o office, x the program's colours.
    Private Sub set_ts_style(ByVal ts As ToolStrip)
        Select Case opt_use_xp_toolbar
            Case "c"
                ts.RenderMode = ToolStripRenderMode.System
            Case "o"
                ts.RenderMode = ToolStripRenderMode.Professional
            Case Else
                ts.Renderer = New ToolStripProfessionalRenderer(New Toolstrip_Colors)
        End Select
    End Sub

    Public Sub init_ts(ByVal ts As ToolStrip)
        init_ts_simple(ts)
        ts.ShowItemToolTips = True
    End Sub

    Public Sub init_ts_simple(ByVal ts As ToolStrip)
        ts.ImageList = dbamdi.imglAQT
        set_ts_style(ts)
    End Sub

    Public Sub init_context_menu(ByVal cm As ToolStrip)
        If cm Is Nothing Then Exit Sub
        init_ts_simple(cm)
    End Sub

    '--Splits one entry of a tool list into its parts.
    Public Sub toolbar_split_line(ByVal entry As String, ByRef tooltyp As String, ByRef toolcap As String, ByRef menu_norm As Boolean,
                                  ByRef menu_vis As Boolean, ByRef menu_sep As Boolean, ByRef menu_right As Boolean)
        Dim p() As String = Split(Trim(entry), ":")
        toolcap = p(0)
        tooltyp = "d"
        If p.Length > 1 AndAlso p(1) <> "" Then tooltyp = p(1)
        menu_norm = p.Length <= 2 OrElse p(2) <> "0"
        menu_vis = p.Length <= 3 OrElse p(3) <> "0"
        menu_right = p.Length > 4 AndAlso p(4) = "1"
        menu_sep = (toolcap = "" Or toolcap = "s" Or tooltyp = "s")
        If menu_sep Then
            toolcap = ""
            tooltyp = "s"
        End If
    End Sub

    '--The tool list of a toolbar (its default when none was saved) and its caption mode.
    Public Function get_toolbar_info(ByVal toolbar_id As String, ByVal default_toollist As String, ByRef showcaption As Short, Optional ByVal default_showcaption As Short = 1) As String
        Dim s As String = Get_Setting("Toolbars", toolbar_id, "", False, False)
        If s = "" Then
            showcaption = default_showcaption
            Return default_toollist
        End If
        Dim p() As String = Split(s, ";")
        showcaption = default_showcaption
        If p.Length > 1 AndAlso IsNumeric(p(1)) Then showcaption = CShort(p(1))
        Return p(0)
    End Function

    '--The description and the caption of a toolbar's button: the text of the window's menu item
    '--of that name (menKEY) when it has one, else the key.
    Public Sub toolbar_info(ByVal toolbar_id As String, ByVal key As String, ByRef description As String, ByRef caption As String)
        If Not tool_captions.TryGetValue(toolbar_id & ":" & key, description) Then
            description = StrConv(key, VbStrConv.ProperCase)
        End If
        caption = description
    End Sub

    Private Function menu_text_for(ByVal frm As Form, ByVal key As String) As String
        If frm Is Nothing Then Return ""
        For Each ms As MenuStrip In frm.Controls.OfType(Of MenuStrip)()
            Dim found() As ToolStripItem = find_items(ms.Items, "men" & key)
            If found.Length > 0 Then Return Replace(Replace(found(0).Text, "&", ""), "...", "").Trim
        Next
        Return ""
    End Function

    Private Sub set_display_style(ByVal b As ToolStripItem, ByVal showcaption As Short)
        Select Case showcaption
            Case 0 : b.DisplayStyle = IIf(b.Image Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.Image)
            Case 2 : b.DisplayStyle = ToolStripItemDisplayStyle.Text
            Case 3
                b.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                b.TextImageRelation = TextImageRelation.ImageAboveText
            Case Else : b.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        End Select
    End Sub

    '--Builds a toolbar from its tool list.
    Public Sub setup_toolbar_ts(ByVal ts As ToolStrip, ByVal toolbar_id As String, ByVal toollist As String, ByVal showcaption As Short)
        Dim tooltyp As String = "", key As String = ""
        Dim norm, vis, sep, right As Boolean
        Dim i As Integer = 0
        Dim frm As Form = ts.FindForm()
        ts.SuspendLayout()
        For Each it As ToolStripItem In ts.Items
            user_hidden.Remove(it)
        Next
        ts.Items.Clear()
        For Each entry As String In Split(toollist, ",")
            i += 1
            toolbar_split_line(entry, tooltyp, key, norm, vis, sep, right)
            Dim b As ToolStripItem
            If sep Then
                b = New ToolStripSeparator
                b.Name = "sep" & i
            Else
                Select Case LCase(tooltyp)
                    Case "a" : b = New ToolStripDropDownButton
                    Case "r" : b = New ToolStripSplitButton
                    Case "l" : b = New ToolStripLabel
                    Case "c" : b = New ToolStripComboBox
                    Case "t" : b = New ToolStripTextBox
                    Case Else : b = New ToolStripButton
                End Select
                b.Name = key
                '--Once the window is shown its menu's items are merged into the main window's menu: the
                '--caption found when the bar was first built is kept.
                Dim desc As String = menu_text_for(frm, key)
                If desc = "" AndAlso Not tool_captions.TryGetValue(toolbar_id & ":" & key, desc) Then desc = StrConv(key, VbStrConv.ProperCase)
                tool_captions(toolbar_id & ":" & key) = desc
                If Not TypeOf b Is ToolStripComboBox Then
                    b.Image = get_image(key)
                    b.Text = desc
                    set_display_style(b, showcaption)
                End If
                b.ToolTipText = desc
            End If
            If right Then b.Alignment = ToolStripItemAlignment.Right
            ts.Items.Add(b)
            If Not norm Then user_hidden.Add(b)
            b.Visible = norm And vis
        Next
        ts.ResumeLayout()
    End Sub

    '--Opens the toolbar window; True when the user saved a changed toolbar, toollist and
    '--showcaption then holding it.
    Public Function show_toolbar_customise(ByRef toollist As String, ByRef showcaption As Short, ByVal default_toollist As String,
                                           ByVal toolbar_id As String, Optional ByVal index As Integer = 1) As Boolean
        Dim f As New dbatoolbar
        f.toollist = toollist
        f.ShowCaptions = showcaption
        f.default_toollist = default_toollist
        f.default_showcaption = 1
        f.toolbar_id = toolbar_id
        f.ShowDialog()
        Dim newcap As Short
        Dim newlist As String = get_toolbar_info(toolbar_id, default_toollist, newcap, 1)
        If newlist = toollist And newcap = showcaption Then Return False
        toollist = newlist
        showcaption = newcap
        Return True
    End Function

    '--Applies the shortcut keys saved for a window ("item name=keys" pairs joined by ";") to
    '--the items of its menu.
    Public Sub ApplyMenuShortCutKeys(ByVal items As ToolStripItemCollection, ByRef keys As String, ByVal own_menu As Boolean)
        Dim n As String = "", v As String = ""
        For Each pair As String In Split(keys, ";")
            If pair = "" Then Continue For
            split_two(pair, "=", n, v, True)
            Dim found() As ToolStripItem = find_items(items, n)
            If found.Length > 0 AndAlso TypeOf found(0) Is ToolStripMenuItem AndAlso IsNumeric(v) Then
                Try
                    CType(found(0), ToolStripMenuItem).ShortcutKeys = CType(CInt(v), Keys)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    '--The shortcut of a menu item as the user types it ("" when it has none).
    Public Function ShortCutName(ByVal mi As ToolStripMenuItem) As String
        If mi Is Nothing OrElse mi.ShortcutKeys = Keys.None Then Return ""
        If mi.ShortcutKeyDisplayString <> "" Then Return mi.ShortcutKeyDisplayString
        Return New KeysConverter().ConvertToString(mi.ShortcutKeys)
    End Function

    '--Copies the items of a menu into a context menu; each copy runs the menu item's click.
    Public Sub FillContextMenuFromMenu(ByVal cm As ContextMenuStrip, ByVal men As ToolStripMenuItem, ByVal clear_first As Boolean)
        If clear_first Then cm.Items.Clear()
        For Each it As ToolStripItem In men.DropDownItems
            cm.Items.Add(copy_menu_item(it))
        Next
    End Sub

    Private Function copy_menu_item(ByVal it As ToolStripItem) As ToolStripItem
        If Not TypeOf it Is ToolStripMenuItem Then
            Dim s As New ToolStripSeparator
            s.Name = it.Name
            Return s
        End If
        Dim src As ToolStripMenuItem = CType(it, ToolStripMenuItem)
        Dim mi As New ToolStripMenuItem(src.Text, src.Image)
        mi.Name = src.Name
        mi.Tag = src.Tag
        mi.ToolTipText = src.ToolTipText
        mi.ShortcutKeyDisplayString = ShortCutName(src)
        mi.Enabled = src.Enabled
        mi.Available = src.Available ' (Visible reads False while the source's own menu is closed)
        For Each sub_it As ToolStripItem In src.DropDownItems
            mi.DropDownItems.Add(copy_menu_item(sub_it))
        Next
        Return mi
    End Function

    '--The text of a tab, with room for the close mark drawn at its right.
    Public Function set_tabcontrol_button_name(ByVal caption As String) As String
        Return caption & "      "
    End Function

    '--Draws a tab with its text, and an "x" that closes it at the right of the selected one.
    Public Sub TabControl_DrawButton(ByVal tc As TabControl, ByVal e As DrawItemEventArgs)
        If e.Index < 0 Or e.Index >= tc.TabPages.Count Then Exit Sub
        Dim r As Rectangle = tc.GetTabRect(e.Index)
        Dim tp As TabPage = tc.TabPages(e.Index)
        Dim selected As Boolean = (e.Index = tc.SelectedIndex)
        e.Graphics.FillRectangle(IIf(selected, SystemBrushes.ControlLightLight, SystemBrushes.Control), r)
        TextRenderer.DrawText(e.Graphics, tp.Text.TrimEnd, tc.Font, New Point(r.Left + 4, r.Top + 3), SystemColors.ControlText)
        If selected Then
            TextRenderer.DrawText(e.Graphics, "x", tc.Font, New Point(r.Right - 15, r.Top + 3), SystemColors.GrayText)
        End If
    End Sub

    '--Shows the tooltip of the tab under the pointer ("Close" over the close mark).
    Public Sub TabControl_MouseMove(ByVal tc As TabControl, ByVal tt As ToolTip)
        Dim p As Point = tc.PointToClient(Cursor.Position)
        For i As Integer = 0 To tc.TabPages.Count - 1
            Dim r As Rectangle = tc.GetTabRect(i)
            If r.Contains(p) Then
                Dim s As String = IIf(i = tc.SelectedIndex AndAlso r.Right - p.X < 20, "Close", tc.TabPages(i).ToolTipText)
                If tt.GetToolTip(tc) <> s Then tt.SetToolTip(tc, s)
                Exit Sub
            End If
        Next
        tt.SetToolTip(tc, "")
    End Sub

    Public Sub TabControl_ResetImages(ByVal tc As TabControl, Optional ByVal tt As ToolTip = Nothing)
        tc.Invalidate()
    End Sub

    '--Draws a border round the combo boxes of a toolbar.
    Public Sub DrawComboBorder(ByVal ts As ToolStrip, ByVal e As PaintEventArgs)
        For Each it As ToolStripItem In ts.Items
            If TypeOf it Is ToolStripComboBox AndAlso it.Visible Then
                Dim r As Rectangle = it.Bounds
                r.Inflate(-1, -1)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
            End If
        Next
    End Sub

End Module
