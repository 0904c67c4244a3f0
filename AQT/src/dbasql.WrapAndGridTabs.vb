' Adds SQL-editor and result-grid handlers to the dbasql form: wrapping long SQL lines in the
' editor, building and reading explain parameters, and menu actions that rename, refresh, clear
' and restyle the grid tabs. The wrap menu splits the editor text into lines and passes each one
' to wrapline, then writes the result back between any text outside a partial selection. For
' explain, do_expl_parm fills a parameter collection in parameter order, do_expl_replace fills in
' its value templates, and get_expl_rc later reads that same collection by position. Each grid tab
' keeps its GridControl in the tab's Tag, and each grid keeps an aqtsqlgridinfo in its own Tag;
' the refresh, revert, clear and selection-colour code all reach the grid's state through these
' Tags.
Imports Xceed.Grid
Imports Xceed
Imports Xceed.Grid.Editors
Imports Syncfusion.Windows.Forms.Edit
Imports aqtdbinterface

Partial Friend Class dbasql
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Breaks one line into pieces of at most wraplimit characters where possible, joined by CRLF
	''' with no trailing CRLF. Each pass scans only the first wraplimit characters for the last
	''' legal break point. A space breaks after itself. A comma breaks one character later, so its
	''' following character stays on the first piece. No break is taken between single quotes,
	''' between double quotes, or after dbms_char_left until dbms_char_right. Example with a limit
	''' of 10 and "select a, b from t": the last break found is 10, giving "select a, " and then "b
	''' from t".
	''' </summary>
	Private Function wrapline(ByVal inline As String, ByVal wraplimit As Integer) As String
        ' On any runtime error the caller still gets whatever was wrapped so far rather than an
        ' empty result.
        On Error GoTo L0
        Dim comment As String = "--"
		Dim stepone_wrapped As Boolean
		Dim instring, incomment, inparens As Boolean
		Dim chr As String
		Dim i As Integer
		Dim afterspace As Long
		Dim wrappedout As String
		Dim donewrap As String
		Dim wrapcomment As Boolean
		Dim wordoff As Boolean
		
		stepone_wrapped = False
		wrappedout = ""
		' A line that starts with "--" is treated as a comment, and every continuation piece gets
		' "--" put in front so it stays a comment after the split.
		wrapcomment = (Microsoft.VisualBasic.Left(inline, 2) = comment)
		Do While stepone_wrapped = False
			If Len(inline) <= wraplimit Then 'just push what's left out and quit
				If wrapcomment Then
					If Microsoft.VisualBasic.Left(inline, 2) <> comment Then inline = comment & inline
				End If
				wrappedout = wrappedout & inline & vbCrLf
				stepone_wrapped = True
			Else
				instring = False
				incomment = False
				inparens = False
				' Zero means no break point was found in this window.
				afterspace = 0
				For i = 1 To wraplimit
					chr = Mid(inline, i, 1)
					Select Case chr
                        Case "'"
                            instring = Not instring
                        Case """"
                            incomment = Not incomment
                        Case " "
                            If Not (instring Or incomment Or inparens) Then afterspace = i
                        Case ","
                            ' This can be wraplimit + 1 when the comma is the last scanned
                            ' character, so that piece is one character longer than the limit.
                            If Not (instring Or incomment Or inparens) Then afterspace = i + 1
                        Case db.dbms_char_left
                            inparens = True
                        Case db.dbms_char_right
                            inparens = False

					End Select
				Next i
				
				' If nothing in the window can be broken, the whole remaining text goes out as one
				' over-long line and the loop ends, so the loop always ends.
				If afterspace = 0 Then
					donewrap = inline
					stepone_wrapped = True
				Else
					donewrap = Microsoft.VisualBasic.Left(inline, afterspace)
					' The text before the break is removed and the loop rescans what is left from
					' its first character.
					inline = Mid(inline, afterspace + 1)
				End If
				If wrapcomment Then
					If Microsoft.VisualBasic.Left(donewrap, 2) <> comment Then donewrap = comment & donewrap
				End If
				wrappedout = wrappedout & donewrap & vbCrLf
			End If
		Loop 
		' Drops the CRLF added after the last piece so the caller controls line endings.
		If Microsoft.VisualBasic.Right(wrappedout, 2) = vbCrLf Then
			wrapline = Microsoft.VisualBasic.Left(wrappedout, Len(wrappedout) - 2)
		Else
            wrapline = wrappedout
        End If
        Exit Function
L0:
        err_msg_simple("wrapline", Err, "")
		wrapline = wrappedout
	End Function
    ''' <summary>
    ''' Wraps the whole editor text, or only the selected part when get_sql_text_partial is set, to
    ''' the configured width and writes it back into the editor.
    ''' </summary>
    Private Sub menwrap60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menwrap60.Click
		Dim sqltext As String
        Dim wrappedsql As String
        Dim wrapsize As Integer
        Dim line_part As String
        Dim line_wrapped As String
        Dim offset As Long
        Dim wrapped_lines() As String
        Dim lines As Long
        Dim line_not_wrapped As Integer
        Dim wrap_i As Integer
        Dim before_sql As String = ""
        Dim after_sql As String = ""
        Dim saveErrMsg As String = ""

        sqltext = ""
        wrappedsql = ""
        wrap_i = 0

        statsql.Text = "Parsing SQL - please wait"
        abort = False

        wrapsize = Val(Get_Setting("Zalvitra", "Options", "wrapsize", "60", False))
        ' A stored width below 20 or above 1000 falls back to 60, and the menu caption shows the
        ' width actually used.
        If wrapsize < 20 Or wrapsize > 1000 Then wrapsize = 60
        menwrap60.Text = "Wrap to " & wrapsize & " chars"

        sqltext = GetSQLText_Net(ec, get_sql_text_partial, 5, 0)
        ' With a partial selection, the text before and after it is kept so only the selected SQL
        ' is replaced.
        If get_sql_text_partial Then GetTextBeforeAfter_Net(ec, before_sql, after_sql)

        ' The line count is the LF count plus one and sizes the array for splitup_line_simple,
        ' which is capped because of the 32760 limit.
        lines = count_char_long(sqltext, vbLf) + 1
        If lines > 32760 Then
            MsgBox("SQL text too large for this function")
            Exit Sub
        End If

        ReDim wrapped_lines(lines)
        line_not_wrapped = splitup_line_simple(sqltext, vbCrLf, lines, wrapped_lines, False, False, False, False, "", False, False, False)
        ' splitup_line_simple returns the number of lines filled, and no lines leaves the editor
        ' unchanged.
        If line_not_wrapped = 0 Then Exit Sub

        ' Reconstruct sql, wrapping lines...
        comabort.Enabled = True
        statsql.Text = "Wrapping SQL - please wait"

        wrappedsql = ""
        offset = 1

        For wrap_i = 1 To line_not_wrapped
            ' Trailing blanks are trimmed first so they do not count toward the width or become
            ' break points.
            wrapped_lines(wrap_i) = RTrim(wrapped_lines(wrap_i))
            line_wrapped = wrapline(wrapped_lines(wrap_i), wrapsize) & vbCrLf
            ' addstring appends at offset and moves offset past the new text, so offset - 1 is the
            ' used length kept below.
            addstring(wrappedsql, line_wrapped, offset)

            If abort Then
                statsql.Text = "Wrap aborted"
                GoTo finish_step2
            End If
            ' DoEvents lets a click on comabort set abort during the loop; after an abort the
            ' editor text is left untouched.
            DoEvents()
        Next wrap_i

        If offset > 1 Then
            wrappedsql = Microsoft.VisualBasic.Left(wrappedsql, offset - 1)
        Else
            wrappedsql = ""
        End If

        ' Only a completed wrap replaces the editor text, and the caret is moved to the start.
        ec.Text = before_sql & wrappedsql & after_sql
        ec.MoveToBeginning()
        If saveErrMsg <> "" Then
            statsql.Text = saveErrMsg
        Else
            statsql.Text = "SQL Wrapped"
        End If

finish_step2:

        comabort.Enabled = False

    End Sub
	
    ''' <summary>
    ''' Builds one query parameter from the parmno-th explain parameter definition, read as
    ''' comma-separated direction, type and value template. "out" gives parmptype 4 and sets
    ''' sql_gotparms for that number to -1, "inout" gives 2, and anything else gives 1. The type
    ''' text is parsed into type, precision and scale. Parameters must be added in number order
    ''' because get_expl_rc reads queryparms by the same index.
    ''' </summary>
    Private Sub do_expl_parm(ByVal dbg As AQTDBGroup, ByVal parmno As Integer, ByVal sql As String, ByVal explainid As String, ByVal explain_tab As String, ByVal queryparms As Collection)
        Dim parmpieces(3) As String
        Dim parmtext As String = dbg.explain_sql_parms(parmno)
        If parmtext = "" Then Exit Sub

        splitup_line_simple(parmtext, ",", 3, parmpieces, True, True, True, False, "", False, False, False)

        Dim onep As aqtparminfo = New aqtparminfo
        Select Case LCase(parmpieces(1))
            Case "out"
                onep.parmptype = 4
                sql_gotparms(parmno) = -1
            Case "inout"
                onep.parmptype = 2
            Case Else
                onep.parmptype = 1
        End Select
        col_type_full_rev(dbg, parmpieces(2), onep.parmtype, onep.parmprec, onep.parmscale)
        onep.parmvalue = do_expl_replace(parmpieces(3), sql, explainid, explain_tab)

        queryparms.Add(onep)

    End Sub
	
    ''' <summary>
    ''' Fetches the return code and error text from the parameter collection by matching each
    ''' definition's fourth field against "&lt;rc&gt;" or "&lt;errtext&gt;". It scans at most 20
    ''' definitions and stops at the first empty one. Both outputs are reset first, so they stay 0
    ''' and "" when no definition is marked. rc goes through Val, so a non-numeric value gives 0.
    ''' </summary>
    Private Sub get_expl_rc(ByVal dbg As AQTDBGroup, ByRef rc As Integer, ByRef sqlerr As String, ByVal queryparms As Collection)

        Dim parmpieces(4) As String
        Dim glob_i As Short
        Dim this_parm As String
		Dim queryparm As aqtparminfo

        rc = 0
        sqlerr = ""

        For glob_i = 1 To 20
            this_parm = dbg.explain_sql_parms(glob_i)
            If this_parm = "" Then Exit Sub

            splitup_line_simple(this_parm, ",", 4, parmpieces, True, True, True, False, "", False, False, False)
            ' Index glob_i in the 1-based Collection must match the parameter number, which holds
            ' because do_expl_parm added them in order.
            queryparm = queryparms(glob_i)

            Select Case LCase(parmpieces(4))
                Case "<rc>"
                    rc = Val(queryparm.parmvalue)
                Case "<errtext>"
                    sqlerr = queryparm.parmvalue
            End Select
        Next glob_i

    End Sub
	
    ''' <summary>
    ''' Fills placeholders in an explain template. &lt;id&gt; and &lt;queryno&gt; both receive
    ''' explainid, &lt;user&gt; comes from the connection, and &lt;schema&gt; comes from the
    ''' configured explain schema for this database. Because &lt;sql&gt; is replaced first, any
    ''' later placeholder text inside the statement itself is replaced as well.
    ''' </summary>
    Private Function do_expl_replace(ByVal explainsql As String, ByVal sql As String, ByVal explainid As String, ByVal explain_tab As String) As String
        do_expl_replace = explainsql
        do_expl_replace = Replace(do_expl_replace, "<sql>", sql)
        do_expl_replace = Replace(do_expl_replace, "<id>", explainid)
        do_expl_replace = Replace(do_expl_replace, "<plantab>", explain_tab)
        do_expl_replace = Replace(do_expl_replace, "<queryno>", explainid)
        do_expl_replace = Replace(do_expl_replace, "<user>", db.dbms_user)
        do_expl_replace = Replace(do_expl_replace, "<schema>", get_db2390_explain_schema(db, opt.db2explain_schema.item(db)))
    End Function
    ''' <summary>
    ''' True only when a connection exists and its aqt_type is "D" or "3"; with no connection it is
    ''' False.
    ''' </summary>
    Private Function db2_button_visible() As Boolean
        If Not (db Is Nothing) Then
            Return db.aqt_type = "D" Or db.aqt_type = "3"
        End If
        Return False

    End Function
    Private Sub menshowhex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshowhex.Click
        show_hex_value = menshowhex.Checked

        If show_hex_value Then
            MsgBox("This will show the ascii value of the current character in the status-box at the bottom right", MsgBoxStyle.Information)
        End If

        ' Refreshes the status box at once so the change shows without moving the caret.
        CursorPositionChanged(ec, statcol4, show_hex_value)
    End Sub
    ''' <summary>
    ''' Opens the rename dialog for the selected tab. The tab text, after remove_last_char is
    ''' applied with "x", is trimmed and passed in through dbarename_file. After the modal dialog
    ''' closes, the caption is rebuilt from dbarename_file with set_tabcontrol_button_name.
    ''' </summary>
    Private Sub RenameTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menrename.Click
        Try
            Dim oneTab As TabPage
            Dim s As String
            Dim sa As String
            Dim sr As String
            If tcgrid.SelectedTab Is Nothing Then Exit Sub
            oneTab = tcgrid.SelectedTab
            s = oneTab.Text
            sa = "x"
            sr = remove_last_char(s, sa)
            oneTab.Text = s
            dbarename_file = sr.Trim
            dbarename.Text = "Rename Tab"
            dbarename.ShowDialog()
            tcgrid.SelectedTab.Text = set_tabcontrol_button_name(dbarename_file)
        Catch exp As Exception
            err_msg_simple("dbasql > RenameTab: ", exp.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Drops the current grid selection when a column moves, so the old selection is not applied to
    ''' the new column order.
    ''' </summary>
    Private Sub ColVisibleIndexChanged(sender As Object, e As EventArgs)
        If current_grdSel IsNot Nothing Then
            current_grdSel.ResetSelection()
        End If
    End Sub
    Private Sub DisplayMultipeGridsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisplayMultipeGridsToolStripMenuItem.Click
        Try
            ' The toggle is stored as a Y/N setting so later sessions start with the same choice;
            ' any failure is ignored.
            showMultipleGrids = Not showMultipleGrids
            DisplayMultipeGridsToolStripMenuItem.Checked = showMultipleGrids

            ' Save setting so it is remembered.
            Save_Setting("Options", _
                        "RunSQLMultGrids", _
                        set_yn(showMultipleGrids, False), False, False, False)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads the SQL that produced the current grid back into the editor and reselects that grid's
    ''' database in the toolbar list. The editor text is replaced before the connection check, so it
    ''' changes even when the database is no longer connected.
    ''' </summary>
    Private Sub RevertToThisSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menrevert.Click
        Try
            Dim si As aqtsqlgridinfo
            Dim foundFile As Boolean
            Dim onedb As ListItemObj
            If current_xg Is Nothing Then Exit Sub
            foundFile = False
            si = current_xg.Tag
            ec.Text = si.grid_sql
            If ts.Items("dbslist") IsNot Nothing And si.grid_queryinfo.db.Name IsNot Nothing Then
                If si.grid_queryinfo.db.Name = "" Then
                    MsgBox("You are no longer connected to this DB")
                    Exit Sub
                End If
                For Each onedb In CType(ts.Items("dbslist"), ToolStripComboBox).Items
                    If onedb.Value = si.grid_queryinfo.db.Name Then
                        foundFile = True
                        Exit For
                    End If
                Next
                If foundFile Then
                    If ts.Items("dbslist") IsNot Nothing Then
                        ts.Items("dbslist").Text = si.grid_queryinfo.db.Name
                    End If
                Else
                    MsgBox("You are no longer connected to this DB")
                    Exit Sub
                End If
            End If
        Catch exp As Exception
            err_msg_simple("dbasql > RevertToThisSQL: ", exp.Message, "")
        End Try
    End Sub
    Private Sub menfilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menfilter.Click
        filter_table()
    End Sub
    ''' <summary>
    ''' Disposes every grid and tab. The tabs are copied to a list first so the TabControl
    ''' collection can be emptied before each page is disposed, and the selected-tab and last-tab
    ''' references are cleared so nothing points at a disposed page.
    ''' </summary>
    Private Sub menClearGrids(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearAllGridsToolStripMenuItem.Click
        Try
            last_xg = Nothing
            Dim onetab As TabPage
            Dim clearedTabs As New System.Collections.Generic.List(Of TabPage)
            For Each onetab In tcgrid.TabPages
                ClearOneTab(onetab)
                clearedTabs.Add(onetab)
            Next
            tcgrid.SelectedTab = Nothing
            last_tab_created = Nothing
            tcgrid.TabPages.Clear()
            For Each onetab In clearedTabs
                onetab.Dispose()
            Next

            ' Forces a garbage collection so memory held by the disposed grids is reclaimed right
            ' away.
            GC.Collect()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing unless the tab's Tag holds a GridControl. The Tag is cleared before disposal so
    ''' later Tag checks do not find a disposed grid.
    ''' </summary>
    Private Sub ClearOneTab(ByVal tp As TabPage)
        Try
            If TypeOf tp.Tag Is Xceed.Grid.GridControl Then
                Dim xg As Xceed.Grid.GridControl
                xg = CType(tp.Tag, Xceed.Grid.GridControl)
                xg.Clear()
                tp.Tag = Nothing
                tp.Controls.Remove(xg)
                xg.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menSpecial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menSpecial.Click
        Try
            ' One flag drives every whitespace indicator, so spaces, tabs and newlines are always
            ' shown or hidden together.
            specialCharacter = Not specialCharacter
            Me.ec.ShowWhitespaces = specialCharacter
            Me.ec.WhiteSpaceIndicators.ShowSpaces = specialCharacter
            Me.ec.WhiteSpaceIndicators.ShowTabs = specialCharacter
            Me.ec.WhiteSpaceIndicators.ShowNewLines = specialCharacter
            menSpecial.Checked = specialCharacter
        Catch ex As Exception

        End Try
    End Sub


    Private Sub menref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menref.Click
        RefreshGrid()
    End Sub
    ''' <summary>
    ''' Reruns the current grid's saved SQL into the same grid. It does nothing while a query runs,
    ''' when there is no current grid, or when showdata is off. The database is found again by name
    ''' and totals are reapplied when that menu item is checked.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            If runningquery Or current_xg Is Nothing Or Not (showdata) Then Exit Sub

            Dim sig_changes As Boolean = False
            Dim si As aqtsqlgridinfo
            Dim rundb As AQTDatabase

            si = CType(current_xg.Tag, aqtsqlgridinfo)
            rundb = get_db(si.grid_dbname)
            If rundb Is Nothing Then
                MsgBox("You are no longer connected to " & si.grid_dbname)
                Exit Sub
            End If

            do_sql(si.grid_sql, "S", si.grid_queryname, si.grid_querytime, True, True, "", current_xg, rundb, False)
            If mentotals.Checked Then
                grid_show_totals(current_xg, True)
            End If

        Catch exp As Exception
            err_msg_simple("dbasql.menref", exp.Message, "")
        End Try
    End Sub
    Private Sub menrefg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menrefg.Click
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Collects each first-level submenu item that has a shortcut display string as "text shortcut"
    ''' lines and shows them in one message box; nested menus deeper than that are not visited.
    ''' </summary>
    Private Sub menuItems(ByVal collection As ToolStripItemCollection)
        Dim mbName, mbText As String
        Dim offset As Integer
        Dim sc As ToolStripMenuItem
        Dim mychar As String = ""
        Dim shortcut As String
        For Each item As ToolStripMenuItem In collection
            mbName = item.Name
            mbText = item.Text
            For offset = 0 To item.DropDownItems.Count - 1
                If TypeOf item.DropDownItems(offset) Is ToolStripMenuItem Then
                    sc = CType(item.DropDownItems(offset), ToolStripMenuItem)
                    mbName = sc.Name
                    mbText = sc.Text
                    If mbText = "shortcut" Then
                        mbText = mbText
                    End If
                    Dim displayChar As String
                    Dim keys As Keys
                    keys = sc.ShortcutKeys
                    Dim myConverter As New KeysConverter
                    shortcut = (myConverter.ConvertToString(keys))
                    displayChar = sc.ShortcutKeyDisplayString
                    If displayChar <> "" Then
                        mychar = mychar & sc.Text & " " & displayChar & vbCrLf
                    End If
                End If
            Next
        Next
        MsgBox(mychar)
    End Sub
    Private Sub mencolg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencolg.Click
        Try
            ' Column guides need saved positions, so the toggle is refused while that setting is
            ' empty.
            If opt.SQL_ColumnGuides.value = "" Then
                MsgBox("You must first set the positions of the Column Guides with Options > Syntax Highlighting", MsgBoxStyle.Information)
                Exit Sub
            End If

            mencolg.Checked = Not mencolg.Checked
            If mencolg.Checked Then
                ec_apply_column_guides(ec)
                ' The measuring font is a fresh copy of the editor font so guide positions follow
                ' the current font size.
                ec.ColumnGuidesMeasuringFont = New Font(ec.Font.Name, ec.Font.Size, ec.Font.Style)
            Else
                ec.ShowColumnGuides = False
            End If
        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the shortcut-key dialog with this window's name and the MDI parent's main menu items.
    ''' A parent that is not dbamdi makes the cast fail and goes to the error message.
    ''' </summary>
    Private Sub Shortcut(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshortcut.Click
        Try
            Dim s As dbaShortcutKeys = New dbaShortcutKeys
            s.menuname = windowname
            s.tsCol = CType(MdiParent, dbamdi).MainMenu1.Items
            s.ShowDialog(MdiParent)
            s.Dispose()
        Catch exp As Exception
            err_msg_simple("dbasql > Shortcut: ", exp.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' Shows a message and returns False when there is no connection, so callers can stop early.
    ''' </summary>
    Public Function check_database() As Boolean
		If db Is Nothing Then
			MsgBox("No database connection", MsgBoxStyle.Exclamation)
			check_database = False
			Exit Function
		End If
		check_database = True
    End Function
	
	''' <summary>
	''' Shows a message and returns False when no table has been found in the query.
	''' </summary>
	Public Function check_dbasql_tab() As Boolean
		If dbasql_tab Is Nothing Then
			MsgBox("Could not find a table in your query. Hit F2 to scan your SQL for this.", MsgBoxStyle.Information)
			check_dbasql_tab = False
			Exit Function
		End If
		check_dbasql_tab = True
    End Function
    Private Sub mentotals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mentotals.Click
        Try
            mentotals.Checked = Not mentotals.Checked
            grid_show_totals(current_xg, mentotals.Checked)
        Catch exp As Exception
        End Try
    End Sub

    Private Sub mensqlmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensqlmp.Click
        Dim sqlstring As String
        sqlstring = GetSQLText_Net(ec, get_sql_text_partial, 5, 0)
        ' Runs the editor SQL in "MP" mode with no target grid and no database object passed in.
        do_sql(sqlstring, "MP", "", "", False, True, "", Nothing, Nothing, False)
    End Sub
    ''' <summary>
    ''' Returns the character found by Mid at CurrentColumn - 1 on the current line, for example the
    ''' 4th character when CurrentColumn is 5. Column 0 gives "", and any error, such as a Mid start
    ''' of 0 at column 1, is caught and also gives "".
    ''' </summary>
    Private Function get_previous_char() As String
        Try
            Dim text As String = ec.GetLineText(ec.CurrentLine)
            If ec.CurrentColumn = 0 Then
                get_previous_char = ""
                Exit Function
            End If
            get_previous_char = Mid(text, ec.CurrentColumn - 1, 1)
        Catch ex As Exception
            get_previous_char = ""
        End Try
    End Function

    ''' <summary>
    ''' Searches backward with findnb from CurrentColumn - 1 and returns the character at the
    ''' position it finds; a result of 0 or less, or an error, gives "".
    ''' </summary>
    Private Function get_previous_nonblank_char() As String
        Try
            Dim text As String = ec.GetLineText(ec.CurrentLine)
            If ec.CurrentColumn = 0 Then
                get_previous_nonblank_char = ""
                Exit Function
            End If
            Dim offset As Integer
            offset = findnb(text, ec.CurrentColumn - 1, -1, False)
            If offset > 0 Then
                get_previous_nonblank_char = Mid(text, offset, 1)
            Else
                get_previous_nonblank_char = ""
            End If
        Catch ex As Exception
            get_previous_nonblank_char = ""
        End Try
    End Function

    ''' <summary>
    ''' Adds an item to a context-choice list. Empty text is skipped, and an empty image name
    ''' becomes "blank" after AddContextImage registers it. If adding with the image fails, the item
    ''' is added as text only.
    ''' </summary>
    Public Sub add_context_item(ByVal controller As Syncfusion.Windows.Forms.Edit.Interfaces.IContextChoiceController, ByVal itemtext As String, ByVal imagename As String)
        Try
            If itemtext = "" Then Exit Sub
            If imagename = "" Then
                imagename = "blank"
                AddContextImage(imagename)
            End If
            controller.Items.Add(itemtext, controller.Images.Item(imagename))
        Catch ex As Exception
            controller.Items.Add(itemtext)
        End Try
    End Sub
    ''' <summary>
    ''' Extends the current drag selection to the cell under the mouse, but only while the left
    ''' button is held, drag-select is enabled, and the sender is a grid cell; the selection info
    ''' display is then updated.
    ''' </summary>
    Private Sub xg_Cell_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> System.Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        If Not opt.enable_drag_select.value Then
            Exit Sub
        End If

        If Not TypeOf sender Is Cell Then
            Exit Sub
        End If

        Dim cTmp As Cell = CType(sender, Cell)

        Dim xg As GridControl
        xg = cTmp.GridControl
        current_grdSel.EndSelection(cTmp)

        ShowSelectionInfo(xg, current_grdSel)

    End Sub
    ''' <summary>
    ''' Reapplies selection colours to every grid tab, reaching each grid's GridSelection through
    ''' the aqtsqlgridinfo in the grid's Tag. An exception on one tab silently ends the loop for the
    ''' remaining tabs.
    ''' </summary>
    Public Sub SetSelectionColor()
        Try
            For Each tp As TabPage In tcgrid.TabPages
                If tp.Tag IsNot Nothing Then
                    If TypeOf tp.Tag Is Xceed.Grid.GridControl Then
                        Dim grdSel As GridSelection
                        Dim si As aqtsqlgridinfo
                        si = CType(CType(tp.Tag, Xceed.Grid.GridControl).Tag, aqtsqlgridinfo)
                        grdSel = si.grdsel
                        grdSel.SetSelectionColors(True)
                    End If
                End If
            Next
        Catch exp As Exception
        End Try

    End Sub
End Class
