''' <summary>
''' The shortcut keys of a window's menu items (tsCol, the main menu with the window's menu merged
''' in). OK applies the changes and saves them as the "Menu" setting of the window (menuname),
''' "item name=keys code" pairs joined by ";", which ApplyMenuShortCutKeys reads when the window
''' opens.
''' </summary>
Partial Friend Class dbaShortcutKeys

    ''' <summary>
    ''' The window's name, used as the key of its "Menu" setting and in the title bar.
    ''' </summary>
    Public menuname As String = ""
    ''' <summary>
    ''' Must be set before the form loads; when it is Nothing the list stays empty.
    ''' </summary>
    Public tsCol As ToolStripItemCollection
    ''' <summary>
    ''' The keys last captured in txtkey, or Keys.None when nothing valid was pressed, which btnset
    ''' refuses.
    ''' </summary>
    Private newkeys As Keys = Keys.None
    ''' <summary>
    ''' Pending keys per menu item, applied only on OK, so Cancel leaves the menus unchanged;
    ''' Keys.None means the item's shortcut is cleared.
    ''' </summary>
    Private changed As New Dictionary(Of ToolStripMenuItem, Keys)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub dbaShortcutKeys_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
        Text = "Shortcut Keys - " & menuname
        lvitems.Items.Clear()
        If tsCol IsNot Nothing Then add_items(tsCol, "")
    End Sub

    '--Every menu item that runs something (not the ones that only open a submenu), by its path.
    Private Sub add_items(ByVal items As ToolStripItemCollection, ByVal path As String)
        For Each it As ToolStripItem In items
            ' Items without a name are skipped because the saved pairs are keyed by item name.
            If Not TypeOf it Is ToolStripMenuItem Or it.Name = "" Then Continue For
            Dim mi As ToolStripMenuItem = CType(it, ToolStripMenuItem)
            ' Ampersands mark access keys in menu text, so "&File" is listed as "File".
            Dim t As String = concat(path, Replace(mi.Text, "&", ""), " > ")
            If mi.DropDownItems.Count > 0 Then
                add_items(mi.DropDownItems, t)
            Else
                Dim lvi As ListViewItem = lvitems.Items.Add(t)
                lvi.SubItems.Add(ShortCutName(mi))
                ' The Tag keeps the menu item so current_keys and set_keys can reach it from the
                ' row.
                lvi.Tag = mi
            End If
        Next
    End Sub

    Private Function selected_item() As ListViewItem
        If lvitems.SelectedItems.Count = 0 Then Return Nothing
        Return lvitems.SelectedItems(0)
    End Function

    Private Sub txtkey_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtkey.KeyDown
        ' Suppressing the key press keeps typed characters out of the box, which shows only the
        ' converted key name.
        e.SuppressKeyPress = True
        e.Handled = True
        Select Case e.KeyCode
            ' A modifier pressed alone is ignored, so holding Ctrl before the letter does not
            ' clear the last capture.
            Case Keys.ControlKey, Keys.ShiftKey, Keys.Menu, Keys.LWin, Keys.RWin
                Exit Sub
        End Select
        ' KeyData includes the modifiers; a combination that is not a valid shortcut clears the
        ' capture.
        If ToolStripManager.IsValidShortcut(e.KeyData) Then
            newkeys = e.KeyData
            txtkey.Text = New KeysConverter().ConvertToString(newkeys)
        Else
            newkeys = Keys.None
            txtkey.Text = ""
        End If
    End Sub

    Private Sub btnset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnset.Click
        Dim lvi As ListViewItem = selected_item()
        If lvi Is Nothing Or newkeys = Keys.None Then
            MsgBox("Select a menu item and press its new keys first")
            Exit Sub
        End If
        ' The keys move from any item that has them to this one.
        For Each other As ListViewItem In lvitems.Items
            ' Compares pending keys too, so a move not yet saved is also found; answering No
            ' leaves this row unchanged.
            If other IsNot lvi AndAlso current_keys(other) = newkeys Then
                If MsgBox(txtkey.Text & " is the shortcut of " & other.Text & ". Move it?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                set_keys(other, Keys.None)
            End If
        Next
        set_keys(lvi, newkeys)
    End Sub

    Private Sub btnclear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclear.Click
        Dim lvi As ListViewItem = selected_item()
        If lvi IsNot Nothing Then set_keys(lvi, Keys.None)
    End Sub

    Private Function current_keys(ByVal lvi As ListViewItem) As Keys
        Dim mi As ToolStripMenuItem = CType(lvi.Tag, ToolStripMenuItem)
        ' A pending change wins over the keys the menu item has now.
        If changed.ContainsKey(mi) Then Return changed(mi)
        Return mi.ShortcutKeys
    End Function

    Private Sub set_keys(ByVal lvi As ListViewItem, ByVal k As Keys)
        ' The indexer adds or replaces, so only the last change for an item is kept.
        changed(CType(lvi.Tag, ToolStripMenuItem)) = k
        lvi.SubItems(1).Text = IIf(k = Keys.None, "", New KeysConverter().ConvertToString(k))
    End Sub

    Private Sub comok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comok.Click
        Try
            ' The saved pairs are kept, and a changed item's pair replaced.
            Dim pairs As New List(Of String)
            Dim n As String = "", v As String = ""
            For Each pair As String In Split(Get_Setting("Menu", menuname, "", False, False), ";")
                If pair = "" Then Continue For
                split_two(pair, "=", n, v, True)
                ' Names match case-insensitively; a saved pair for an item changed now is dropped
                ' and re-added below, while pairs for other items are kept.
                If Not changed.Keys.Any(Function(mi) StrComp(mi.Name, n, CompareMethod.Text) = 0) Then pairs.Add(pair)
            Next
            For Each kv As KeyValuePair(Of ToolStripMenuItem, Keys) In changed
                kv.Key.ShortcutKeys = kv.Value
                ' Clearing the display string lets the menu show the default text of the new keys.
                kv.Key.ShortcutKeyDisplayString = ""
                ' Keys are stored as their integer value, so a cleared item is saved with 0.
                pairs.Add(kv.Key.Name & "=" & CInt(kv.Value))
            Next
            Save_Setting("Menu", menuname, String.Join(";", pairs))
            ' The form closes only after the save succeeds; on an error it stays open.
            Me.Close()
        Catch ex As Exception
            err_msg_simple("dbaShortcutKeys > OK: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comcan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub
End Class
