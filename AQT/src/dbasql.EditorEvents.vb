Option Strict Off
Option Explicit On
Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form
    '--------------------------------------------------------------------------
    'Description: Form class to be included in multiple document interface.
    'This is the SQL part, not the output. Contains all the code for the listboxes on SQL quick build
    'and processes from a menu point of view. THat is, they are only visible when menu items set the appropriate option.

    Private Sub resize_picture1()

        ' -----------------------------------------
        ' determine what is visible for the screen size selected

        On Error GoTo L0

        ' Layout is skipped while the form is still loading; Picture1_Resize fires during that
        ' time and would size controls that are not ready yet.
        If loading_form Then Exit Sub

        Dim picVals_top As Integer
        Dim lstVals_hgt As Integer
        Dim lstvals_top As Integer

        ' first get height and position of listboxes
        ' resize_ss will resize the spreadsheet for output

        picVals_top = Picture1.Height - Picture2.Height - 5


        ' Layout is only done when listboxpos is 0. Any other value leaves the panes where they
        ' are.
        If listboxpos = 0 Then
            ' Heights are only set when more than 20 pixels remain below the toolbar. Widths
            ' further down are still recalculated.
            If picVals_top > 20 Then
                pansql.Height = picVals_top
                pancol.Height = picVals_top
                panops.Height = picVals_top
                panvals.Height = picVals_top

                lsttab.Top = 0
                ' For example, with picVals_top = 300, pictvals.Height = 25 and lsttab.Height =
                ' 21, each list gets 300 - 25 - 21 - 16 = 238.
                lstvals_hgt = picVals_top - pictvals.Height - lsttab.Height - 16
                lstvals_top = lsttab.Top + lsttab.Height + 3

                lstsql.Top = lstvals_top
                lstcol.Top = lstvals_top
                lstop.Top = lstvals_top
                lstval.Top = lstvals_top

                lstsql.Height = lstvals_hgt
                lstcol.Height = lstvals_hgt
                lstop.Height = lstvals_hgt
                lstval.Height = lstvals_hgt

                ' The column and value button strips sit 5 pixels below the bottom of the lists.
                pictcols.Top = lstvals_top + lstvals_hgt + 5
                pictvals.Top = lstvals_top + lstvals_hgt + 5
                pictcols.Left = 5
            End If


            pansql.Width = 150
            panops.Width = 120
            Dim PaneWidth As Integer
            ' The two flexible panes share what is left after the fixed 150 and 120 panes and 20
            ' pixels of gaps. With Option Strict Off, the Double result is rounded to Integer
            ' using banker's rounding. For example, Picture1.Width = 801 gives 255.5, which
            ' becomes 256. The result is then clamped to 10..350.
            PaneWidth = (Picture1.Width - pansql.Width - panops.Width - 20) / 2
            If PaneWidth < 10 Then PaneWidth = 10
            If PaneWidth > 350 Then PaneWidth = 350

            ' Resize all the picture frames to one PaneWidth, dependent on screen width
            pansql.Left = 5
            lstsql.Width = pansql.Width - 5

            pancol.Left = pansql.Left + pansql.Width + 5
            pancol.Width = PaneWidth
            lstcol.Width = PaneWidth - 5
            lsttab.Width = PaneWidth - 5

            panops.Left = pancol.Left + pancol.Width + 5
            lstop.Width = panops.Width - 5

            panvals.Left = panops.Left + panops.Width + 5
            ' When this test fails, panvals keeps its previous width and lstval is still sized
            ' from it.
            If Picture1.Width - lstval.Left - 10 > 10 Then
                panvals.Width = Picture1.Width - panvals.Left - 10
            End If
            lstval.Width = panvals.Width - 5
        End If

        Exit Sub

' Any layout error skips just that statement and layout carries on.
L0:
        Resume Next
    End Sub

    Private Sub ss_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ss.SelectedIndexChanged
        Static prevtab As Short = ss.SelectedIndex
        ' Selecting tab 1 after the table list has changed selects the first table and returns
        ' focus to the editor. The flag is cleared even when the list is empty.
        If ss.SelectedIndex = 1 Then
            If changed_tablist Then
                If lsttab.Items.Count > 0 Then
                    lsttab.SelectedIndex = 0
                    ec.Focus()
                End If
                changed_tablist = False
            End If
        End If
        ' The selected tab is recorded so it can be stored with the options.
        optsql_changed = True
        optsql_tab = ss.SelectedIndex
        prevtab = ss.SelectedIndex
    End Sub

    Private Sub statsql_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles statsql.Click
        'event added to .handles above

        If Not current_xg Is Nothing And showdata Then
            ' current_xg.Tag is expected to hold an aqtsqlgridinfo for the grid shown.
            Dim gi As aqtsqlgridinfo = current_xg.Tag
            Dim dbnamebrackets As String = "(" & gi.grid_dbname & ") "
            ' When the status text starts with "(dbname) " for the current grid, clicking shows
            ' that grid's full SQL instead of the status text.
            If statsql.Text.StartsWith(dbnamebrackets) Then
                Call msg_box(gi.grid_sql, Me, "SQL Text", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
                Exit Sub
            End If
        End If
        ' Only status messages longer than 30 characters open the detail box.
        If Len(statsql.Text) > 30 Then

            Dim temp As String = statsql.Text
            ' Chr(1) separates lines inside status text, so it is expanded to line breaks for
            ' display.
            temp = Replace(temp, Chr(1), vbCrLf)

            Call msg_box(temp, Me, "Message detail", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        End If
    End Sub


    Private Sub unused_sv_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub


    Private Sub sv_KeyDown(ByRef KeyCode As Short, ByRef Shift As Integer)
    End Sub

    Private Sub sv_MouseDown(ByRef Buttons As Short, ByRef Shift As Short, ByRef x As Integer, ByRef y As Integer)
        If Buttons = 2 Then
        End If
    End Sub


    Private Sub timlink_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timlink.Tick
        'event added to .handles above
        'timer used to give read base procees time to start, rather than just build database

        If Not batchfilein = "" Then
            ' The timer keeps firing until get_linked_sql succeeds. Only then is comret enabled
            ' and the timer stopped. While batchfilein is empty, each tick does nothing.
            If get_linked_sql() Then
                comret.Enabled = True
                timlink.Enabled = False
            Else
                'something went wrong... try again
            End If
        Else
            'try again
        End If
        Exit Sub
    End Sub
    Private Sub txttabid_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txttabid.DoubleClick
        txtdetail = txttabid.Text
        dbatxtdetail.ShowDialog()
        txttabid.Text = txtdetail

    End Sub

    'This was originally written for dbadnl instead of dbasql.
    Private Sub txttabid_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txttabid.MouseMove

        ' This converts .NET flags to small numbers by integer division. MouseButtons.Left
        ' (&H100000) gives 1 and Right (&H200000) gives 2. Keys.Shift (&H10000) gives 1, Control
        ' (&H20000) gives 2 and Alt (&H40000) gives 4.
        Dim Buttons As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        Label2.Text = "Enter table-id, or hit F2 to do this automatically."

    End Sub

    Private Sub _menlistbox_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menlistbox_0.Click
        ' Each wrapper passes the index matching its control's suffix to the shared handler.
        menlistbox_Click(0)
    End Sub
    Private Sub _menlistbox_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menlistbox_1.Click
        menlistbox_Click(1)
    End Sub
    Private Sub _menlistbox_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menlistbox_2.Click
        menlistbox_Click(2)
    End Sub

    Private Sub Picture2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture2.Resize

    End Sub

#Region "Generic Context Menu Events"
    Private Sub cm_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
        'No longer used, currently handled by incorporating menu items manually
        item_clicked(e.ClickedItem.Tag, "")
    End Sub

    Private Sub ts_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked

        ' Separators carry no command, so they are ignored.
        If TypeOf e.ClickedItem Is System.Windows.Forms.ToolStripSeparator Then
            ' This can apparently be handled for all the items with the below typeof, which could be used for iterating
            ' through the items instead of ecmenustripclick
            Exit Sub
        Else
            ' Main toolbar items pass their Tag as the level. Edit toolbar items pass "" (see
            ' tsed_ItemClicked).
            item_clicked(e.ClickedItem.Name, e.ClickedItem.Tag)
        End If

    End Sub

    Private Sub tsed_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsed.ItemClicked
        If TypeOf e.ClickedItem Is System.Windows.Forms.ToolStripSeparator Then
            Exit Sub
        Else
            item_clicked(e.ClickedItem.Name, "")
        End If
    End Sub

#End Region


    Private Sub mentoolcuste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mentoolcuste.Click, _mentbcust_1.Click
        ' Index 0 selects the edit toolbar settings. Both the menu item and _mentbcust_1 reach
        ' this handler.
        Dim Index As Short = 0

        ' The toolbar is only rebuilt when the customise dialog reports a change.
        If show_toolbar_customise(toollist_edit, showcaption_edit, default_toollist_edit, toolbar_id_edit, Index) Then
            'resize screen
            show_toolbar()
        End If
    End Sub
    Private Sub mentoolcustm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mentbcust_0.Click, mentoolcustm.Click
        ' Index 1 selects the main toolbar settings.
        If show_toolbar_customise(toollist, showcaption, default_toollist, toolbar_id, 1) Then
            'resize screen
            show_toolbar()
        End If
    End Sub

    Private Sub ss_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ss.Resize
        resize_ss()
    End Sub

    Private Sub Picture1_Resize1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture1.Resize
        resize_picture1()
    End Sub

#Region "Generic Context Menu Events"
    Private Sub cm_FillMenu(ByVal sender As Object, ByVal e As EventArgs)



        Dim myCM As Syncfusion.Windows.Forms.Edit.Implementation.ContextMenuManager
        ' The sender is the editor's context menu manager. The menu is rebuilt from menedit every
        ' time it opens, so it is cleared first to keep items from accumulating.
        myCM = sender
        myCM.ClearMenu()

        Dim i As Integer
        Dim j As Integer
        For i = 0 To menedit.DropDownItems.Count - 1
            If TypeOf menedit.DropDownItems(i) Is System.Windows.Forms.ToolStripSeparator Then
                myCM.AddSeparator()
            Else
                ' Items with empty text are left out of the context menu.
                If menedit.DropDownItems(i).Text <> "" Then
                    ' The mencaset submenu is flattened: its children are added directly instead
                    ' of the parent.
                    If (menedit.DropDownItems(i).Name = "mencaset") Then
                        For j = 0 To CType(menedit.DropDownItems(i), System.Windows.Forms.ToolStripMenuItem).DropDownItems.Count - 1
                            myCM.AddMenuItem(CType(menedit.DropDownItems(i), System.Windows.Forms.ToolStripMenuItem).DropDownItems(j).Text, AddressOf ContextMenuClick)
                        Next
                    Else
                        myCM.AddMenuItem(menedit.DropDownItems(i).Text, AddressOf ContextMenuClick)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub ContextMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        On Error GoTo err_
        ' Dispatch is by caption text, so the first top-level menedit item with matching text
        ' wins. Its Tag is passed as the command.
        Dim selectedAction As String = CType(sender, ToolStripMenuItem).Text
        Dim i As Short = 0
        For i = 0 To menedit.DropDownItems.Count - 1
            If Not TypeOf menedit.DropDownItems(i) Is System.Windows.Forms.ToolStripSeparator Then
                If selectedAction = menedit.DropDownItems(i).Text Then
                    item_clicked(menedit.DropDownItems(i).Tag, "")
                    Exit Sub
                End If
            End If
        Next

        Exit Sub
err_:
        err_msg_simple("ContextMenuClick")
    End Sub
#End Region
    Private Sub menSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menSplit.Click
        ' The flag, the editor's splitters and the menu check mark are kept in step.
        Splitter = Not Splitter
        ec.ShowHorizontalSplitters = Splitter
        menSplit.Checked = Splitter
    End Sub
    Private Sub tsCol_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsCol.ItemClicked
        On Error GoTo err_

        Select Case e.ClickedItem.Name
            Case "refresh"
                ' After rebuilding the table list, the first table is selected and focus returns
                ' to the editor, the same as the tab change does.
                build_table_list(False, False, True, True, True)
                If lsttab.Items.Count > 0 Then
                    lsttab.SelectedIndex = 0
                    ec.Focus()
                End If
            Case "sum"
                menrows_Click(menrows, New System.EventArgs())
            Case "distinct"
                mendistinct_Click(mendistinct, New System.EventArgs())
            Case "analcol"
                menanal_Click(menanal, New System.EventArgs())
            Case "dupcol"
                mendup_Click(mendup, New System.EventArgs())
            Case "table"
                display_tab(lsttab.Text)
            Case "sort"
                mencolsort_Click(mencolsort, New System.EventArgs())
            ' Unknown item names are ignored.
            Case Else
        End Select
        Exit Sub


err_:
        err_msg_simple("tsCol_ItemClicked")
    End Sub

    Private Sub ec_CursorPositionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ec.CursorPositionChanged
        CursorPositionChanged(ec, statcol4, show_hex_value)
    End Sub
    Private Sub CursorPositionChanged_unused()

    End Sub

    Private Sub ec_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ec.DragDrop
        Dim ss() As String
        Dim f As String
        Try
            ' Only file drops are handled. Other data gives Nothing, and the loop then throws into
            ' the empty Catch.
            ss = CType(e.Data.GetData(DataFormats.FileDrop), String())

            ' Each dropped file opens in a new SQL window. This editor is restored after the loop.
            For Each f In ss
                Dim contents As String = ec.Text
                ec.Close()
                contents = get_file_text(f, errmsg)
                ' A non-empty errmsg is shown, but the new window still opens with whatever
                ' contents holds.
                If errmsg <> "" Then
                    MsgBox(errmsg)
                End If
                Dim sqlform As dbasql
                sqlform = dbamdi.getsqlform(True, True)
                ' The dropped path and its file date are handed to the new window along with the
                ' text.
                Call sqlform.setvars(contents, db, "", "", "", f, FileDateTimeS(f), False, True, True, 0, False, True)
                sqlform.Show()
                sqlform.Activate()

            Next
            ' The text held before the drop is put back, marked unmodified and re-highlighted as
            ' SQL. An exception stops the remaining files silently.
            ec.Text = text_prior_to_drop
            is_modified = False
            ec.ApplyConfiguration(Syncfusion.Windows.Forms.Edit.Enums.KnownLanguages.SQL)
        Catch ex As Exception

        End Try
    End Sub
    '
    Private Sub ec_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ec.DragEnter
        Try
            text_prior_to_drop = ec.Text

        Catch ex As Exception

        End Try
        Exit Sub
    End Sub

    Private Sub ec_DragLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ec.DragLeave
        statsql.Text = "" '8.2.2 remove any sql from info box
    End Sub

    Private Sub ec_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ec.DragOver
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ec_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ec.Enter
        Try
            ' object_with_focus lets shared commands act on this editor.
            object_with_focus = ec
        Catch ex As Exception

        End Try
    End Sub
    'Added with the Core 2.4 library to get focus. Not sure exactly what it does, but needs to be present.
    Private Sub ec_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ec.GotFocus
        Try
            object_with_focus = ec
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ec_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ec.KeyDown
        Try

            'Control S saving is disabled at the dbamdi level in each sql child, but does not come out for editor.
            'Apparently there is no `savechanges` functionality at the editcontrol level. Only FileSave or FileSaveAs.
            'FileSave will only save if the file exists, so we set binding off for Ctrl-S and use existing `Savefile` sub.

            'Bind control-s(w), as recognized by AQT, to the normal context menu saving first not available at the editor
            'control level
            If My.Computer.Keyboard.CtrlKeyDown Then
                ' The editor's own Ctrl+S binding is removed each time it is pressed.
                If e.KeyCode = Keys.S Then
                    ec.KeyBinder.RemoveBinding(Keys.Control Or Keys.S)
                End If
            End If


            ' Deletions change the text, so the caption and undo/redo state are refreshed.
            If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
                set_caption(False)
                set_undoredo()
            End If


            'Note: could also handle rightclick here... but such events can be implemented easily with eventhandler above.

        Catch ex As Exception

        End Try

    End Sub


    Private Sub ec_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ec.Leave
        Try

        Catch ex As Exception
            err_msg_simple("ec_Leave", ex.Message, "")
        End Try

    End Sub


    Private Sub ec_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ec.MouseDown
        object_with_focus = ec
    End Sub


    Private Sub ec_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ec.SelectionChanged
        Try
            object_with_focus = ec
            CursorPositionChanged(ec, statcol4, show_hex_value)


        Catch ex As Exception
            err_msg_simple("dbasql_new > ec_SelectionChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub ec_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ec.TextChanged
        Try
            ' Nothing is updated until the toolbar has been filled.
            If ts.Items.Count < 1 Then Exit Sub

            If ec.IsModified <> is_modified Then
                'call still required to reflect change if save or save as is used, in which case previous is_modified=true should be overwritten
                set_caption(False)
            End If
            set_undoredo()
        Catch ex As Exception
            err_msg_simple("dbasql_new > ec_TextChanged: ", ex.Message, "")
        End Try

    End Sub

#Region "Context Menu Default Functions"

    Private Sub ShowContextKeyword(ByVal controller As Syncfusion.Windows.Forms.Edit.Interfaces.IContextChoiceController)
        Try

            ' The keyword list is read from file once and then kept in keywordlistIntell. The new
            ' Collection is replaced immediately.
            If keywordlistIntell Is Nothing Then
                keywordlistIntell = New Collection
                keywordlistIntell = read_file_lines(sql_keywords_Intell_file)
            End If
            controller.Items.Clear()
            Dim key As String
            Dim tmpImagename As String = ""
            For Each key In keywordlistIntell

                tmpImagename = "blank" 'sample code
                AddContextImage(tmpImagename)
                controller.Items.Add(key, ec.ContextChoiceController.Images(tmpImagename))
            Next
            ' Keywords are inserted without quoting.
            EnquoteName = False
        Catch ex As Exception
            err_msg_debug("ShowContextKeyword", ex.Message, "")
        End Try

    End Sub


    Private Sub ShowContextColumn(ByVal controller As Syncfusion.Windows.Forms.Edit.Interfaces.IContextChoiceController)
        'Displays available col names to build SQL
        'in these forms of alternatives:
        'If single table, then just column names (with optional db. prefix) ( currently, and if asked, show aliases as well separately to allow clicking)
        'If multiple tables, then show column names beginning with tname., or if aliases for all tables, alias. (these can be interchanged
        ' in that alias:concept can be used to force aliasing, and when accepted automatically changed to alias.concept.
        ' Note that the above three slightly differ in that screen alias for single needs no alias or tab but double needs ?, for there are two alternatives.
        ' ALIAS OPTION DOES NOT EXIST CURRENTLY, only assumes is db.col until typed then, if db: then becomes alias:
        On Error GoTo err_
        ' No query tables means there is nothing to list.
        If QB Is Nothing Then Exit Sub
        If QB.QTabs Is Nothing Then Exit Sub
        If QB.QTabs.Count < 1 Then Exit Sub

        If Not opt.Intellisense_ShowColumns.value And ContextUserList = "" Then Exit Sub 'return if user set not to show columns and did not push the list. Need virtual list before overriding

        Dim i As Integer
        Dim itemname As String
        Dim tab As QTab
        Dim col As QTabCol
        Dim sorted_list As Collection
        controller.Items.Clear() ' <- fix 10405 cascading repeated lists

        Dim tmpImagename As String = "blank" 'sample code
        AddContextImage(tmpImagename)

        ' With one table, up to Intellisense_MaxItems column names are listed without a prefix,
        ' and inserts are quoted.
        If QB.QTabs.Count = 1 Then
            'note names are shown if aliased only, otherwise no prefix, just names and aliases or if quoted, aliases if set.
            tab = QB.QTabs(1)
            i = 0
            sorted_list = GetColumnList(tab, cols_sorted)
            For Each col In sorted_list
                If i >= opt.Intellisense_MaxItems.value Then Exit For
                controller.Items.Add(col.Colname, ec.ContextChoiceController.Images(tmpImagename))
                i = i + 1
            Next
            EnquoteName = True
        End If
        '9596 ability to see any two letter combos
        'Need to show just dbtable.col or dbtable.col or alias.col or alias.col but not alias.dbtablename. OK, might be wrong colum but of same name.

        If QB.QTabs.Count > 1 Then
            ' With several tables, an aliased table adds only its alias, while an unaliased table
            ' adds its column names. The MaxItems cap counts across all tables but does not limit
            ' aliases. EnquoteName ends up reflecting the last table.
            For Each tab In QB.QTabs
                If tab.Correl <> "" Then
                    controller.Items.Add(tab.Correl, ec.ContextChoiceController.Images(tmpImagename))
                    EnquoteName = False
                Else
                    sorted_list = GetColumnList(tab, cols_sorted)
                    For Each col In sorted_list
                        If i >= opt.Intellisense_MaxItems.value Then Exit For
                        itemname = col.Colname
                        controller.Items.Add(itemname, ec.ContextChoiceController.Images(tmpImagename))
                        i = i + 1
                    Next
                    EnquoteName = True
                End If
            Next
        End If


        Exit Sub
err_:
        err_msg_debug("ShowContextColumn", Err.Description)
    End Sub

    Private Sub ShowAliascolumnFunctionlist(ByVal controller As Syncfusion.Windows.Forms.Edit.Interfaces.IContextChoiceController)
        'Detects a.b. and shows list of column names for that object (it is also possible that b is not a col but rowcount, or that a is a tablename).
        On Error GoTo err_
        ' name should be alias.colum name, but check for tname.colname in case. What else could it be?
        Dim working_char As String 'current character or word or pair of non-alphanumeric characters
        Dim line_text As String
        Dim col As Integer
        Dim functionquoted As Boolean
        Dim aliasname As String 'for alias.colname, or db.tname.column
        Dim tname As String

        Dim incol As Integer
        Dim aliascolname As String
        Dim tab As QTab
        Dim col2 As QTabCol
        Dim dbtable As String


        Dim match As Boolean


        functionquoted = False
        If Not opt.Intellisense_ShowColumns(db) And ContextUserList = "" Then Exit Sub 'return if user set not to show columns and did not push the list

        line_text = ec.GetLineText(ec.CurrentLine)
        col = ec.CurrentColumn - 1
        working_char = prevword(line_text, col)

        working_char = working_char.Trim()
        working_char = remove_last_char(working_char, ".")


        If QB.QTabs.Count > 0 Then
            ' With a single unaliased table, the whole word is taken as a column name.
            If QB.QTabs.Count = 1 And QB.QTabs(1).Correl = "" Then 'only one tab and no alias
                aliasname = ""
                tname = working_char
            Else
                ' For example, "e.salary" gives aliasname "e" and tname "salary", while "e" gives
                ' aliasname "e" and tname "".
                incol = InStr(working_char, ".")
                If incol = 0 Then
                    aliasname = working_char
                    tname = ""
                Else
                    aliasname = Microsoft.VisualBasic.Left(working_char, incol - 1)
                    tname = Mid(working_char, incol + 1)
                End If
            End If
        Else
            incol = InStr(working_char, ".")
            If incol = 0 Then
                aliasname = working_char
                tname = ""
            Else
                aliasname = Microsoft.VisualBasic.Left(working_char, incol - 1)
                tname = Mid(working_char, incol + 1)
            End If
        End If


        tname = remove_delim(db, tname, functionquoted)


        If QB.QTabs.Count > 0 Then

            If QB.QTabs.Count > 1 Or QB.QTabs(1).Correl <> "" Then
                For Each tab In QB.QTabs

                    Dim alistmatch As Boolean
                    Dim tnamematch As Boolean

                    ' StrComp with CompareMethod.Text matches names regardless of case.
                    alistmatch = (StrComp(tab.Correl, aliasname, CompareMethod.Text) = 0) '(input string versus col list item<-target
                    tnamematch = (StrComp(tab.tname, working_char, CompareMethod.Text) = 0)

                    If alistmatch Or tnamematch Then

                        dbtable = tab.Correl_formatted()
                        'early quit for baseptest20-116
                        If tname = "" Or tnamematch Then
                            For Each col3 As QTabCol In GetColumnList(tab, cols_sorted)
                                Dim tmpImagename As String = "blank" 'sample code
                                AddContextImage(tmpImagename)
                                controller.Items.Add(col3.Colname, ec.ContextChoiceController.Images(tmpImagename))
                            Next
                            EnquoteName = True

                            Exit Sub
                        End If

                        ' Otherwise a matching column shows the functions for its type. ColumnName
                        ' keeps the whole word, for example "e.salary".
                        For Each col2 In tab.Cols
                            match = StrComp(tname, col2.Colname, CompareMethod.Text) = 0
                            If match Then
                                ShowFunctionList(controller, col2.coltype, tab.db)
                                ColumnName = working_char
                                DisplayFunction = True
                                EnquoteName = False
                            End If
                        Next
                    Else
                        'process as col name, with or without alias. if col name has . in it
                        aliascolname = ""
                        If aliasname <> "" Then
                            aliascolname = remove_delim(db, aliasname, functionquoted)
                        End If
                        If aliascolname <> "" Then
                            For Each tabcol As QTabCol In tab.Cols
                                If StrComp(tabcol.Colname, aliascolname, CompareMethod.Text) = 0 Then
                                    ShowFunctionList(controller, tabcol.coltype, tab.db)
                                    ColumnName = working_char 'lookding for table.colname pair, so used full name
                                    DisplayFunction = True
                                    EnquoteName = False
                                End If
                            Next
                        End If
                    End If
                Next
            Else
                ' Here tname holds the whole word, and a matching column opens its function list.
                If QB.QTabs.Count = 1 Then
                    tab = QB.QTabs(1)
                    'now would be abother column. if match, display function
                    For Each tabcol As QTabCol In tab.Cols
                        If StrComp(tabcol.Colname, tname, CompareMethod.Text) = 0 Then
                            ShowFunctionList(controller, tabcol.coltype, tab.db)
                            ColumnName = working_char 'lookding for table.colname pair, so used full name
                            DisplayFunction = True
                            EnquoteName = False
                        End If
                    Next
                End If
            End If
        End If


        Exit Sub
err_:
        err_msg_simple("ShowAliascolumnFunctionlist")
    End Sub

#End Region

End Class
