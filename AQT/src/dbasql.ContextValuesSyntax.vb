#Region "Imports"

Imports AqtDbInterface
Imports Xceed
Imports Xceed.Grid
Imports Xceed.UI
Imports Xceed.Editors
Imports Xceed.Chart.Utilities
Imports Xceed.Chart.Core
Imports Xceed.Chart
Imports Xceed.Chart.Standard
Imports Xceed.Chart.GraphicsCore


Imports Syncfusion.Diagram.Windows
Imports Syncfusion.Diagram.Base
Imports Syncfusion.Windows.Forms.Edit.Interfaces
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Shared
Imports Syncfusion.Windows.Forms.Edit.Enums
Imports Syncfusion.Windows.Forms.Edit.Implementation
Imports Syncfusion.Windows.Forms.Edit.Implementation.Config

#End Region

Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form

    Private Sub ShowContextVals(ByVal controller As IContextChoiceController)


        Dim curliterial, until, fcn As String

        Dim tabreq As String = ""
        Dim correlreq As String = ""
        Dim tabname_formatted As String = ""

        Dim at As aqttimer

        Try


            ' Value suggestions are skipped when the option is off, unless menintvals_Click has
            ' set ContextUserList to request them explicitly.
            If opt.Intellisense_ShowVals.value = False And ContextUserList = "" Then
                Exit Sub
            End If


            'Simplistic determination: if a varname preceeds an equal sign, complete the values
            'side.
            'We work our way to the left and assess each name thereabouts:


            Dim line As String = ec.GetLineText(ec.CurrentLine)
            Dim fc As Short
            Dim startpos As Integer

            ' CurrentColumn is 1-based, so startpos is the character just left of the cursor. A
            ' result of 0 from findnb means there is nothing to complete.
            startpos = ec.CurrentColumn - 1
            fc = ModString.findnb(line, startpos, -1, False)
            If fc = 0 Then Exit Sub

            'OK, at this point, the cursor should be adjacent to the equals sign and we should be
            '  at an equals or a space if a valuelist is populated.
            '  Orientate:
            If Mid(line, fc, 1) <> "=" Then Exit Sub

            ' The fc > 1 guard keeps Mid from being asked for position 0. For "dept>=" or "dept<="
            ' the position moves left past the operator, so the column name is read from before
            ' it.
            If fc > 1 Then
                'For Not_Equals operators we will have a "=" following a ">" or a "<":
                fcn = Mid(line, fc - 1, 1)
                If fcn = ">" Or fcn = "<" Then
                    'This is OK - move in 1 char and reorient:
                    fc = ModString.findnb(line, fc - 1, -1, False)
                End If
            End If


            startpos = fc - 1

            until = ModString.prevword(line, startpos, 0, True).Trim


            If until = "" Then Exit Sub


            If InStr(until, ".") = 0 Then
                'e.g. "dept=" - there is no tablename prefix, so we try the last
                '  SQL run against this database:
                curliterial = until
                ' QTabs is a 1-based Collection, so Item(1) is the first table in the SQL. Once
                ' dbasql_tab is set, later calls skip parse_sql and keep using that table.
                If dbasql_tab Is Nothing Then
                    parse_sql(ec.Lines.Length, "")
                    If QB.QTabs.Count > 0 Then
                        dbasql_tab = QB.QTabs.Item(1)
                    End If
                End If
                If dbasql_tab Is Nothing Then
                    Exit Sub
                End If
                tabname_formatted = dbasql_tab.tabname_quoted
            Else

                'OK, so tablename/correlname is specified, e.g. "t1.dept="
                'We need to work out the correl of this!
                parse_sql(ec.Lines.Length, "")


                'Look for correl and fully qualified tablename:
                ModString.split_two(until, ".", tabreq, curliterial, True)

                ' split_two on "t1.dept" gives tabreq "t1" and curliterial "dept". Input such as
                ' "t1." leaves curliterial empty, so the whole word is used as the column name and
                ' no table lookup is done.
                If curliterial = "" Then
                    'there is no full-stop:
                    tabreq = ""
                    curliterial = until
                End If
                If tabreq <> "" Then
                    'We have work to do:
                    'Locate the tabname:
                    For Each qt As QTab In QB.QTabs
                        ' A table is matched by its correlation name, or by its quoted table name
                        ' when it has no correlation. StrComp with CompareMethod.Text ignores
                        ' case, so "T1.dept=" matches a table aliased "t1". The first match wins.
                        correlreq = qt.Correl_formatted
                        If correlreq = "" Then correlreq = qt.tabname_quoted
                        If StrComp(correlreq, tabreq, CompareMethod.Text) = 0 Then
                            tabname_formatted = qt.formatted_name
                            Exit For
                        End If
                    Next
                Else
                    'There is no correl specified - just a colname and a rhs of an expression
                    '  e.g. "dept="
                    'Use the 1st tab in the SQL if it exists:
                    If QB.QTabs.Count > 0 Then
                        tabname_formatted = DirectCast(QB.QTabs.Item(1), QTab).formatted_name
                    End If
                End If
            End If

            ' The timer is read only by the debug trace below.
            at = New aqttimer(1)

            Dim collvals As Collection

            ec.Cursor = Cursors.WaitCursor
            statsql.Tag = Color.LightGreen

            ' Fetches at most Intellisense_MaxItems values for the column in curliterial. If no
            ' table matched, tabname_formatted is still empty when it is passed here.
            collvals = get_vals_coll(db, curliterial, statsql, comabort, tabname_formatted, "", _
                opt.Intellisense_MaxItems.value, "", contextvals_coltype, True, abortbutton, contextvals_collen, False, "")

            If dbug Then
                mod_trace("ShowContextVals_GetVals", at.GetElapsed, "", "", "", "", "", "", "")
            End If

            'Describe the rest of the string:
            controller.Items.Clear()
            Dim typeidc As String
            typeidc = "blank"

            For Each str As String In collvals
                ' Whitespace-only values are shown as "(blank)" so the list has no empty entries.
                If str.Trim = "" Then str = "(blank)"
                ' If adding one value fails, only that value is skipped and the rest of the list
                ' is still filled.
                Try
                    add_context_item(controller, str, typeidc)
                Catch

                End Try
            Next


            'By default don't apply quotes/ apostrophain values list.  This is adjusted
            '  in syntax_XXXXX routines.
            EnquoteName = True

        Catch ex As Exception
            err_msg_debug("ShowContextVals", ex.Message, "")
        End Try

        ' This runs after the first block finishes or throws, so a failing fetch still resets the
        ' wait cursor and the status tag set at 143-144. The Exit Sub paths inside the first Try
        ' return before reaching it.
        Try
            statsql.Tag = Nothing
            ec.Cursor = Cursors.Default
            statsql.Text = ""
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ShowContextFrom(ByVal controller As IContextChoiceController)

        'Posits the minimum string of "From" into the text
        Try
            If opt.Intellisense_ShowVals.value = False And ContextUserList = "" Then
                Exit Sub
            End If
            controller.Items.Clear()
            add_context_item(controller, "FROM", "blank")
            EnquoteName = False
        Catch ex As Exception
            err_msg_simple("ShowContextFrom", ex.Message, "")
        End Try
        Try
            statsql.Tag = Nothing
            ec.Cursor = Cursors.Default
            statsql.Text = ""
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ShowContextBlankSQL(ByVal controller As IContextChoiceController)

        'Offers a limited amount of suggestions for an empty line/beginning of the SQL.
        Try
            ' Unlike the value and FROM lists, these starters are offered whatever the option
            ' setting.
            controller.Items.Clear()
            Dim typeidc As String = "blank"
            add_context_item(controller, "Select", typeidc)
            add_context_item(controller, "Select * from", typeidc)
            add_context_item(controller, "Update", typeidc)
            add_context_item(controller, "Delete from", typeidc)
            EnquoteName = False
        Catch ex As Exception
            err_msg_simple("ShowContextBlankSQL", ex.Message, "")
        End Try

    End Sub

    Private Sub menintvals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menintvals.Click

        'IntelliSense on values:
        ContextUserList = "val"
        ' Setting ContextUserList lets ShowContextVals run even when value suggestions are
        ' switched off.
        ContextType = ShowContextType.Vals

        Dim line As String = ec.GetLineText(ec.CurrentLine)
        Dim fc As Integer
        Dim startpos As Integer

        startpos = ec.CurrentColumn - 1
        fc = ModString.findnb(line, startpos, -1, False)
        If fc = 0 Then
            ContextUserList = ""
            Exit Sub
        End If

        'OK, at this point, the cursor should be adjacent to the equals sign and we should be
        '  at an equals or a space if a valuelist is populated.
        '  Orientate:
        If Mid(line, fc, 1) <> "=" Then
            statsql.Text = "Note: you need to be positioned at an equals sign to use this"
            ContextUserList = ""
        Else
            ' The flag is set only for the duration of ShowContextChoice. ContextUserList is reset
            ' afterwards so automatic popups follow the option again.
            doing_manual_context_open = True
            ec.ShowContextChoice()
            doing_manual_context_open = False
            ContextUserList = ""
        End If


    End Sub

    Public Sub EditControl_ContextChoiceSelectedItemSelected(ByVal sender As Syncfusion.Windows.Forms.Edit.Interfaces.IContextChoiceController, _
            ByVal e As Syncfusion.Windows.Forms.Edit.ContextChoiceItemSelectedEventArgs)

        'When you select the context from (e.g. tables) from the list,
        '  this pastes it to the text:
        Dim controller As IContextChoiceController = sender

    End Sub

    Overloads Function ProcessCmdKey_unused(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        If (keyData = (Keys.Shift Or Keys.ShiftKey Or Keys.Control)) Then
            Return True
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

    End Function

    Private Sub menrownum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menrownum.Click
        Try
            If Not current_xg Is Nothing Then
                current_xg.RowSelectorPane.Visible = Not current_xg.RowSelectorPane.Visible
            End If
        Catch ex As Exception
            'do nowt
        End Try
    End Sub

    Private Sub tcgrid_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tcgrid.DrawItem
        'On custom drawing, follow this public routine to paint a otherwise unstyled item:
        ModMenuToolBar.TabControl_DrawButton(tcgrid, e)
    End Sub

    Private Sub tp_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles tcgrid.MouseMove
        ModMenuToolBar.TabControl_MouseMove(tcgrid, ToolTip1)
    End Sub

    Sub set_tab_captions(ByVal tc As TabControl)

    End Sub

    Private Sub syntax_clear_table_column_keywords()

        Dim adk As ConfigLexem

        Try

            ' The collections are created lazily so clearing works before anything has been
            ' highlighted.
            If addedkeywords Is Nothing Then
                addedkeywords = New Collection
            End If
            If keywords_to_add Is Nothing Then
                keywords_to_add = New Collection
            End If
            For Each adk In addedkeywords
                ' Lexems are removed by reference, so addedkeywords must hold the exact
                ' ConfigLexem objects that were added to the language.
                ec.Language.Lexems.Remove(adk)
            Next
            addedkeywords.Clear()
            keywords_to_add.Clear()

        Catch

        End Try

    End Sub

    Private Sub syntax_add_table_column_keywords()

        'Adds extra table/column names, etc.
        'Note: Syncfusion does not resolve 2 keywords with the same name properly. 
        '  We will therefore NOT add duplicates to the list

        Dim keywrd As AddKeywords

        Try
            For rw As Integer = 1 To keywords_to_add.Count
                keywrd = keywords_to_add(rw)
                syntax_add_one_keyword(keywrd.keyword, keywrd.format)

            Next


            'This forces an update:
            ec.Language.ResetCaches()
            ec.Refresh()
        Catch

        End Try


    End Sub

    Private Sub syntax_add_keyword(ByVal keyword As String, ByVal formatname As String)
        'Syncfusion lexer can^t handle lexems with spaces:
        If InStr(keyword, " ") > 0 Then Exit Sub
        ' The duplicate check compares the name only, so a later call with a different format for
        ' the same name is ignored.
        For Each keywrd As AddKeywords In keywords_to_add
            If keywrd.keyword = keyword Then
                Exit Sub
            End If
        Next
        keywords_to_add.Add(New AddKeywords(keyword, formatname))
    End Sub

    Private Sub syntax_add_one_keyword(ByVal keyword As String, ByVal formatname As String)
        'Add variable information:
        Try
            Dim adk As ConfigLexem
            Dim ixlx As Integer

            adk = New ConfigLexem(keyword, _
                                    "", _
                                    FormatType.AdditionalBasic, _
                                    False)
            adk.FormatName = formatname
            ixlx = ec.Language.Lexems.Add(adk)
            ' The lexem is recorded only after Lexems.Add succeeds, so a failed add is never
            ' removed later.
            addedkeywords.Add(adk)
        Catch

        End Try
    End Sub

    Sub HighlightTableCols(ByVal parseSQL As Boolean)

        ' Clearing first drops the lexems from the previous highlight and also creates
        ' keywords_to_add, which syntax_add_table_column_keywords iterates without a null check.
        syntax_clear_table_column_keywords()
        If parseSQL Then
            parse_sql(ec.Lines.Length, "")
        End If

        ' Tables, schemas and correlations are queued before any columns. syntax_add_keyword keeps
        ' the first entry for a name, so a name that is both a table and a column is highlighted
        ' as "Table". Expression entries add only their correlation.
        For Each qt As QTab In QB.QTabs
            If qt.IsExpression = False Then
                syntax_add_keyword(qt.tname, "Table")
                If qt.Schema <> "" Then
                    syntax_add_keyword(qt.Schema, "Table")
                End If
            End If
            If qt.Correl <> "" Then
                syntax_add_keyword(qt.Correl, "Table")
            End If
        Next

        For Each qt As QTab In QB.QTabs
            'Set gc to false as this is not necessary here:
            qt.GetColsForTable(False, False, False)
            For Each qtc As QTabCol In qt.Cols
                syntax_add_keyword(qtc.Colname, "Column")
            Next
        Next

        syntax_add_table_column_keywords()

    End Sub


    Sub UnHighlightTableCols()
        syntax_clear_table_column_keywords()
        ' Without the cache reset and refresh, text that was already lexed keeps its old
        ' colouring.
        ec.Language.ResetCaches()
        ec.Refresh()
    End Sub

    Private Sub menlr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menlr.Click
        'Toggle on/off RL mdoe.
        opt_enable_rlmode_on_Ctrl_Shift = Not opt_enable_rlmode_on_Ctrl_Shift
    End Sub

    Private Sub menhidecol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menhidecol.Click
        'Turn off/on a column in the grid.
        Try
            If Not current_xg.CurrentColumn Is Nothing Then

                ' Hiding is refused when grid_check_number_nohidden_cols returns False.
                If Not grid_check_number_nohidden_cols(current_xg) Then
                    Exit Sub
                End If

                'Save to the collection of cols to restore later if requested:
                Dim gi As aqtsqlgridinfo
                gi = current_xg.Tag
                If gi.hidden_cols Is Nothing Then
                    gi.hidden_cols = New Collection
                End If
                ' Hidden columns are kept on the grid's Tag (an aqtsqlgridinfo), so unhide
                ' restores exactly these columns for this grid.
                gi.hidden_cols.Add(current_xg.CurrentColumn)
                current_xg.CurrentColumn.Visible = False

            End If
        Catch ex As Exception
            err_msg_debug("menhidecol", ex.Message, "")
        End Try
    End Sub

    Private Sub menunhidecol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menunhidecol.Click
        'Unhides all the currently hidden columns.

        Dim gi As aqtsqlgridinfo

        Try
            Dim grdcol As Xceed.Grid.Column
            gi = current_xg.Tag
            If Not gi.hidden_cols Is Nothing Then
                For Each grdcol In gi.hidden_cols
                    grdcol.Visible = True
                Next
                ' The list is cleared after restoring, so a repeated unhide has nothing to do.
                gi.hidden_cols.Clear()
            End If
        Catch ex As Exception
            err_msg_debug("menunhidecol", ex.Message, "")
        End Try

    End Sub


    Private Sub menhidecolsm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menhidecolsm.Click

        Dim colscoll As Collection
        Dim gi As aqtsqlgridinfo

        Try

            'On cells on a row select, hides all cols:
            'Me code is a conglomerating of the single and the multi select
            '  I know, I know, coding is like that.  It started out life as the "nunhide all" routine.

            Dim grdcol As Xceed.Grid.Column

            gi = current_xg.Tag
            colscoll = current_grdSel.GetCols()
            If gi.hidden_cols Is Nothing Then
                gi.hidden_cols = New Collection
            End If
            For Each grdcol In colscoll

                ' The check runs before each column is hidden, so the loop can stop partway.
                ' Columns already hidden stay hidden and are recorded for unhide.
                If grid_check_number_nohidden_cols(current_xg) = False Then
                    Exit Sub
                End If

                grdcol.Visible = False

                gi.hidden_cols.Add(grdcol)
            Next
        Catch ex As Exception

        End Try

    End Sub


    Private Sub dbasql_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Catch ESC key:
        If e.KeyCode = Keys.Escape And runningquery Then
            Database.AbortQuery(db, CStr(comabort.Tag))
        Else
            e.Handled = False
        End If
    End Sub

    Sub ResetChanges()

    End Sub

    Sub save_msg(ByVal fname As String)
        statsql.Text = "Note: query saved to " & fname
    End Sub

    Private Sub menruncur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menruncur.Click
        'Runs the selectedSQL to the point of the cursor:
        Dim str As String
        Dim rc As Short

        Try
            str = ""

            For Each line As String In ec.Lines
                rc += 1
                If rc < ec.CurrentLine Then
                    str = concat(str, line, vbCrLf)
                ElseIf rc = ec.CurrentLine Then
                    str = concat(str, Strings.Left(line, ec.CurrentColumn - 1), vbCrLf)
                    Exit For
                Else
                    Exit For
                End If
            Next

            do_sql(str, "S", queryname, querytime, True, True, "", Nothing, Nothing, False)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub menfilt_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menfilt.DropDownItemClicked

        'Open a file with the name of the dataitem in the aqt dir:
        If TypeOf e.ClickedItem Is ToolStripMenuItem Then
            Dim item As ToolStripMenuItem = CType(e.ClickedItem, ToolStripMenuItem)


            'Bug #721 - crash when you open a recent query:


            If item.Text = "Close" Then
                ' Mono paints a menu still open while the window closes, and fails once the menu is unmerged.
                menfilt.DropDown.Close()
                Me.Close()
            End If

            If item.Name.StartsWith("q") Then
                'open it:
                Dim indx As Short

                ' Item names are "q" followed by the index, so "q3" opens query 3. A name with no
                ' digits gives 0, which ShowRecentQuery rejects.
                indx = Val(Mid(item.Name, 2))
                ShowRecentQuery(indx)
            End If

        End If

    End Sub

    Private Sub ShowRecentQuery(ByVal index As Integer)

        'This routine shows an old query:
        'Note that the index of the query in the collection is fixed, but that
        '  there is more than 1 way for displaying the filenames.

        Dim decomp As Boolean
        Dim str As String


        ' Indexes outside 1..savequerys.Count are ignored.
        If index < 1 Or index > savequerys.Count Then Exit Sub


        ' A True result from check_file_save means the user cancelled, and the current text stays.
        If check_file_save() Then
            'Cancel requested
            Exit Sub
        End If

        str = savequerys.Item(index)
        Dim cur_text As String = statsql.Text
        statsql.Text = "Retrieving query...."
        decomp = False
        query_read(str, decomp, retrieved_text, retrieve_status)

        ' The previous status text is restored whether or not the read succeeded.
        statsql.Text = cur_text

        If retrieve_status Then
            open_query(str, retrieved_text)

            'Default to parsing sql depending on the option in force:
            If opt.sql_parse_on_open_query.value Then
                build_table_list(, True, False, False)
            End If
            If lsttab.Items.Count > 0 Then
                lsttab.SelectedIndex = 0
                ec.Focus()
            End If
        End If

    End Sub

    Private Function GetColumnList(ByVal tab As QTab, ByVal cols_sorted As Short) As Collection

        'Cols_sorted determines how to return the list:
        '0 = normal (order that cols come off db)
        '1 = alph
        '2 = group by'd

        If tab Is Nothing Then
            Return Nothing
        End If

        Dim returncoll As Collection

        ' Any value other than 0, 1 or 2 returns Nothing.
        Select Case cols_sorted
            Case 0
                returncoll = tab.Cols
            Case 1
                returncoll = tab.Cols(True, True)
            Case 2
                returncoll = tab.Cols(True, False)
        End Select

        Return returncoll

    End Function

    Private Sub mengby_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mengby.Click
        'Turn on/off the groupby pane.  
        Try
            If Not current_xg Is Nothing Then
                Dim rg As Xceed.Grid.GroupByRow
                rg = grid_get_groupby_box(current_xg)
                ' grid_get_groupby_box can return Nothing, and then nothing is toggled.
                If Not rg Is Nothing Then
                    rg.Visible = Not rg.Visible
                End If
            End If
        Catch ex As Exception

        End Try
        Exit Sub
    End Sub

    Private Sub menrunbrak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menrunbrak.Click

        'Run contents of the current brackets:
        Try
            ModEdit.HighlightWithinBrackets(ec, statsql)
            ' The query runs only when bracket highlighting selected something. An empty selection
            ' runs nothing.
            If ec.SelectedText <> "" Then
                RunSQL()
            End If
        Catch

        End Try


    End Sub

    Private Sub menexpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menexpand.Click
        'Expand selected * to expressions.

        Dim thissql As String
        Dim str As String
        Dim doselectedtext As Boolean = False

        Try
            ' A separate aqtQB is used, so the editor's parsed QB is not changed. When there is a
            ' selection, only the selection is parsed and replaced.
            Dim thisq As New aqtQB

            'Bug #1246 - allow to be used just on selected text:
            If ec.SelectedText <> "" Then
                thissql = ec.SelectedText
                doselectedtext = True
            Else
                thissql = ec.Text
            End If

            thisq.InterpretSQL(db, thissql, False)

            thisq.Qopt.LoadOptions(db)
            thisq.Qopt.selast = False
            str = thisq.GenSQL(db, "")

            ' The text is replaced only after GenSQL returns, so an exception leaves the editor
            ' unchanged.
            If doselectedtext Then
                ec.SelectedText = str
            Else
                ec.Text = str
            End If

        Catch

        End Try

    End Sub

    Private Sub ts_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ts.Paint
        'Make the toolbar look prettily oppressive:
        ModMenuToolBar.DrawComboBorder(ts, e)
    End Sub


    Private Function GetMaxRows(ByVal db As AQTDatabase) As Integer

        'returns the maximum rows obtainable from a query
        Dim returnme As Integer

        Try

            'Adjust max rows dependant on drop-down in the toolbar module:
            returnme = opt.maxrows(db)


            ' If the "mrows" item is absent, the option value is returned as is, with no cap.
            If Not ts.Items.Item("mrows") Is Nothing Then
                Dim response As String = ts.Items.Item("mrows").Text
                ' "No limit" maps to 0. A positive number such as "200" replaces the option value.
                ' Text like "abc" or "-5" keeps opt.maxrows(db).
                If response = "No limit" Then
                    returnme = 0
                Else

                    If IsNumeric(response) Then
                        If CInt(response) > 0 Then returnme = CInt(response)
                    End If
                End If


                'Restrict the rows outside full-access registrations:
                If regtype <> "R" And regtype <> "X" Then
                    ' Outside registration types "R" and "X", both "No limit" and anything above
                    ' 50 become 50. For example, 200 becomes 50.
                    If returnme = 0 Or returnme > 50 Then
                        returnme = 50
                    End If
                End If

                ' The capped value is written back so the drop-down shows the limit actually in
                ' force.
                If returnme = 0 Then
                    ts.Items.Item("mrows").Text = "No limit"
                Else
                    ts.Items.Item("mrows").Text = returnme
                End If

            End If
        Catch ex As Exception

        End Try

        Return returnme

    End Function


    Private Sub menbatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menbatch.Click
        'Open up the dialog to allow to add this sql as a batch job:
        Dim batchform As dbabatchadd

        batchform = dbabatchadd
        batchform.db = db
        batchform.jobname = ""
        batchform.jobtext = ec.Text
        batchform.alter_existing = False
        batchform = Nothing
        dbabatchadd.ShowDialog()
    End Sub


    Private Sub ec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles ec.Load

    End Sub

    Private Sub mensubs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensubs.Click

        'Insert a sub-select into this query:

        If check_database() = False Then Exit Sub

        Try
            parse_sql(ec.Lines.Length, "")
            If QB Is Nothing Then
                MsgBox("Cannot find a query in your SQL", MsgBoxStyle.Information)
                Exit Sub
            End If

            dbawheresub.pass_sql = ""
            dbawheresub.pass_rc = 0
            dbawheresub.qb = QB
            dbawheresub.db = db
            dbawheresub.IsWhereClause = False
            dbawheresub.ShowDialog()

            ' pass_rc is reset to 0 before the dialog opens, so only a 1 set by the dialog causes
            ' an insert. The undo group makes the insert a single undo step.
            If dbawheresub.pass_rc = 1 Then
                ec.UndoGroupOpen()
                ec.InsertText(ec.CurrentLine, ec.CurrentColumn, dbawheresub.pass_sql)
                ec.UndoGroupClose()
            End If
        Catch ex As Exception
            err_msg_simple("mensubs", ex.Message, "")
        End Try

    End Sub

    Private Sub mencasestmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencasestmt.Click

        'Insert a case statement into this query:

        If check_database() = False Then Exit Sub

        Try
            parse_sql(ec.Lines.Length, "")
            If QB Is Nothing Then
                MsgBox("Cannot find a query in your SQL", MsgBoxStyle.Information)
                Exit Sub
            End If

            dbasqlcase.pass_sql = ""
            dbasqlcase.pass_rc = 0
            dbasqlcase.qb = QB
            dbasqlcase.db = db
            dbasqlcase.ShowDialog()

            ' pass_rc is reset to 0 before the dialog opens, so only a 1 set by the dialog causes
            ' an insert. The undo group makes the insert a single undo step.
            If dbasqlcase.pass_rc = 1 Then
                ec.UndoGroupOpen()
                ec.InsertText(ec.CurrentLine, ec.CurrentColumn, dbasqlcase.pass_sql)
                ec.UndoGroupClose()
            End If
        Catch ex As Exception
            err_msg_simple("mensubs", ex.Message, "")
        End Try

    End Sub

    Private Sub _menrcols_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menrcols_0.Click
        menrcols_Click(0)
    End Sub

    Private Sub _menrcols_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menrcols_1.Click
        menrcols_Click(1)
    End Sub

    Private Function ment(ByVal index As Short) As ToolStripMenuItem
        Select Case index
            Case 1
                Return _ment_1
            Case 2
                Return _ment_2
            Case 3
                Return _ment_3
            Case 4
                Return _ment_4
            Case 5
                Return _ment_5
            Case 6
                Return _ment_6
            Case 7
                Return _ment_7
            Case 8
                Return _ment_8
            Case 9
                Return _ment_9
            ' Any index outside 1..9, including 0 and negatives, returns _ment_10.
            Case Else
                Return _ment_10
        End Select
    End Function


End Class
