' Runs the SQL window's lifecycle and its list and menu events. On load it sets up toolbars, menu
' images, undo slots and layout, then builds the recent-query and recent-table menus with matching
' toolbar split-button dropdowns. Clicks on those items reach item_clicked by item name, plus the
' table name for table entries. Clicks in the operator and SQL keyword lists insert text into the
' editor ec through do_paste_Net, which adds a separating space depending on the character before
' the caret. Closing prompts for unsaved files and uncommitted updates, then saves the splitter
' percentage and window position that load reads back.
Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the recent-query entries in menfilt and in the "open" split button's dropdown from
    ''' savequerys, then appends a Close item. Any error jumps to err_set, leaving whatever was
    ''' built so far.
    ''' </summary>
    Private Sub build_query_hist()
        Dim i, no_files As Short
        Dim suff As String
        Dim fbase As String
        Dim fbase_l As String
        Dim istr As String
        Dim tsb As ToolStripSplitButton = Nothing
        Dim qtool As Boolean
        Dim itool As ToolStripItem

        On Error GoTo err_set

        ' The toolbar steps run only when the toolbar has an item named "open". The CType requires
        ' that item to be a ToolStripSplitButton; any other type raises an error that goes to
        ' err_set.
        qtool = ts.Items("open") IsNot Nothing
        If qtool Then
            tsb = CType(ts.Items("open"), ToolStripSplitButton)
            tsb.DropDownItems.Clear()
        End If

        no_files = 0

        ' Walks from the last item backwards so each Remove cannot shift an item not yet visited.
        ' It stops at "xc", so that item and everything above it stay in the menu.
        For i = menfilt.DropDownItems.Count To 1 Step -1
            itool = menfilt.DropDownItems(i - 1)
            If itool.Name = "xc" Then
                'Include save as window item
                Exit For
            Else
                menfilt.DropDownItems.Remove(itool)
            End If
        Next i

        ' i counts every entry, empty ones included, so the menu names "q" & i keep each entry's
        ' position in savequerys. no_files counts only non-empty entries and numbers the labels
        ' and toolbar names. For {"a", "", "b"} the names are q1 and q3, the labels are "1. a" and
        ' "2. b", and the toolbar items are open1 and open2.
        i = 0
        For Each istr In savequerys

            i = i + 1

            If Len(istr) > 0 Then
                no_files = no_files + 1
                ' The directory is matched case-insensitively, and any nonzero InStr position
                ' counts as True. Mid then skips the directory length plus one separator. With
                ' querydir "D:\qry" (6 chars), "D:\qry\sub\x.SQL" becomes "sub\x.SQL" (from char
                ' 8), then "..\sub\x.SQL", and finally "..\sub\x" once the extension is stripped
                ' case-insensitively.
                If InStr(1, istr, opt.querydir.value, CompareMethod.Text) Then
                    fbase = Mid(istr, Len(opt.querydir.value) + 2)
                    If InStr(fbase, "\") > 0 Then
                        fbase = "..\" & fbase
                    End If
                    If StrComp(Strings.Right(fbase, 4), ".sql", CompareMethod.Text) = 0 Then
                        fbase = Strings.Left(fbase, Len(fbase) - 4)
                    End If
                Else
                    fbase = istr
                End If

                suff = no_files & ". " & fbase
                ' The leading "&" makes the number the menu mnemonic. The toolbar item gets suff
                ' without the ampersand.
                fbase_l = "&" & suff

                Dim newmenu As New ToolStripMenuItem()
                newmenu.Name = "q" & CStr(i)
                newmenu.Text = fbase_l
                menfilt.DropDownItems.Add(newmenu)


                If qtool Then
                    ModMenuToolBar.add_toolbar_dropdownitem(tsb,
                                suff, "", "open" & no_files)
                End If


            End If
        Next

        ' The separator is added whenever savequerys has any entries, even if all of them are
        ' empty strings. Close is always the last item.
        If savequerys.Count > 0 Then
            Dim tsep As New ToolStripSeparator()
            menfilt.DropDownItems.Add(tsep)
        End If

        Dim newclose As New ToolStripMenuItem()
        newclose.Name = "close"
        newclose.Text = "Close"
        newclose.Visible = True

        menfilt.DropDownItems.Add(newclose)

        ' The dropdown was cleared at the start, so handlers attach only to the freshly created
        ' items. Each item must be a ToolStripMenuItem for the cast to succeed.
        If qtool Then

            For Each itool In tsb.DropDownItems
                Dim mi As ToolStripMenuItem = CType(itool, ToolStripMenuItem)

                AddHandler mi.Click, AddressOf Me.query_clicked
            Next

        End If

        Exit Sub

err_set:
        err_msg_simple("qhist", Err.Description)

    End Sub

    ''' <summary>
    ''' Forwards the clicked item's name to item_clicked, the same dispatcher the per-item Click
    ''' handlers call.
    ''' </summary>
    Private Sub dropdownitem_clicked(sender As Object, e As ToolStripItemClickedEventArgs)

        item_clicked(e.ClickedItem.Name)

    End Sub
    ''' <summary>
    ''' Fills the fixed menu slots ment(1), ment(2), and so on from savetabs in order, and fills the
    ''' "table" split button's dropdown. Each item's Tag holds the table name so a click can pass it
    ''' on without parsing the label.
    ''' </summary>
    Sub build_table_hist()
        'Builds history
        On Error GoTo err_set1
        Dim i As Short
        Dim suff As String
        Dim fname As String
        Dim tsb As ToolStripSplitButton = Nothing
        Dim ttool As Boolean

        ttool = ts.Items("table") IsNot Nothing
        If ttool Then
            tsb = CType(ts.Items("table"), ToolStripSplitButton)
            tsb.DropDownItems.Clear()
        End If

        Dim j As Integer
        Dim hname As String

        j = 0
        For Each hname In savetabs
            j = j + 1
            suff = j & ". " & hname
            fname = "&" & suff
            ' For the tenth entry, "1&0." makes 0 the mnemonic, because "&10." would bind 1 and
            ' clash with entry 1.
            If j = 10 Then fname = "1&0. " & hname

            ment(j).Text = fname
            ment(j).Visible = True
            ment(j).Tag = hname

            If ttool Then
                Dim mi As ToolStripMenuItem
                mi = add_toolbar_dropdownitem(tsb, suff, "",
                                    "table" & j)
                mi.Tag = hname
                mi = Nothing
            End If
        Next
        ' Hides the slots after the last entry. With three tables, ment(4) through ment(10) are
        ' hidden; with none, all ten are hidden.
        For i = j + 1 To 10
            ment(i).Visible = False
        Next i
        If ttool Then
            ' The typed For Each requires every dropdown item to be a ToolStripMenuItem.
            For Each itool As ToolStripMenuItem In tsb.DropDownItems
                AddHandler itool.Click, AddressOf Me.table_clicked
            Next
        End If

        Exit Sub

err_set1:
        err_msg_simple("thist", Err.Description)
    End Sub
    ''' <summary>
    ''' Sends both the item name ("table" &amp; j) and the Tag (the table name) to the dispatcher.
    ''' </summary>
    Private Sub table_clicked(sender As Object, e As EventArgs)
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        item_clicked(item.Name, CStr(item.Tag))


    End Sub
    ''' <summary>
    ''' Query items carry no Tag, so only the name "open" &amp; n is dispatched.
    ''' </summary>
    Private Sub query_clicked(sender As Object, e As EventArgs)
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        item_clicked(item.Name)

    End Sub

    ''' <summary>
    ''' Puts a Try boundary around build_table_hist for callers, in addition to the On Error handler
    ''' inside it.
    ''' </summary>
    Sub build_table_hist_sm()

        Try


            build_table_hist()

        Catch ex As Exception
            err_msg_simple("dbasql > build_table_hist_sm: ", ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Inserts pstring at column lenline of the caret's line, as supplied through
    ''' ec_get_line_col_pos. It pads with spaces when that column lies past the line's end, and may
    ''' prepend one space depending on the character read at lenline.
    ''' </summary>
    Private Sub do_paste(ByRef pstring As String, Optional ByRef alwaysspace As Boolean = False)
        Dim spos As String
        Dim sposj As String
        Dim line As String
        Dim selline As String
        Dim lineno As Integer
        Dim colno As Integer
        Dim pasteline As String
        Dim lenline As Integer
        Dim linepos As Integer

        lineno = 0
        colno = 0
        lenline = 0
        linepos = 0

        ec_get_line_col_pos(ec, lineno, colno, lenline, linepos)

        line = ec.GetLine(lineno).ToString()
        pasteline = ""

        If lenline > 0 Then

            ' Padding makes the Mid below read a space beyond the text. For line "ab" and lenline
            ' 5, three spaces are added, spos becomes " ", and those three spaces also lead the
            ' inserted text.
            If lenline > Len(line) Then
                pasteline = Space(lenline - Len(line))
                line = line & pasteline
            End If

            spos = Mid(line, lenline, 1)
        Else
            spos = " "
        End If

        sposj = ""

        ' Without alwaysspace, no space is added after a space, line feed, quote, %, ., ( or =.
        ' With alwaysspace, only a space or line feed suppresses it.
        If Not alwaysspace Then
            If spos <> " " And spos <> vbLf And spos <> "'" And spos <> "%" And spos <> "." And spos <> "(" And spos <> "=" Then
                sposj = " "
            End If
        Else
            If spos <> " " And spos <> vbLf Then
                sposj = " "
            End If

        End If

        ' A leading comma or a lone ")" never gets a separator space, whatever the flags.
        If Strings.Left(pstring, 1) = "," Then sposj = ""
        If pstring = ")" Then sposj = ""

        selline = pasteline & sposj & pstring

        ' Any selection is cleared before inserting, and set_undoredo is called after the edit.
        If ec.SelectedText <> "" Then ec.SelectedText = ""
        ec.InsertText(lineno, lenline, selline)
        set_undoredo()
        ec.Focus()

    End Sub
    ''' <summary>
    ''' Works like do_paste but reads the character at lenline - 1, pads only when lenline exceeds
    ''' the line length plus one, and adds no space when pstring already starts with one. For line
    ''' "select" and lenline 7, no padding is added, spos is "t", and " x" is inserted for "x".
    ''' </summary>
    Private Sub do_paste_Net(ByRef pstring As String, Optional ByRef alwaysspace As Boolean = False)
        Dim spos As String
        Dim sposj As String
        Dim line As String
        Dim selline As String
        Dim lineno As Integer
        Dim colno As Integer
        Dim pasteline As String
        Dim lenline As Integer
        Dim linepos As Integer

        lineno = 0
        colno = 0
        lenline = 0
        linepos = 0

        ec_get_line_col_pos(ec, lineno, colno, lenline, linepos)

        line = ec.GetLineText(lineno)
        pasteline = ""

        If lenline > 1 Then

            ' For line "ab" and lenline 6: 6 > 3, so Space(4) is added and spos = Mid(line, 5, 1)
            ' = " ". The inserted text is then four spaces plus pstring, with no separator.
            If lenline > Len(line) + 1 Then
                pasteline = Space(lenline - Len(line))
                line = line & pasteline
            End If

            spos = Mid(line, lenline - 1, 1)
        Else
            spos = " "
        End If

        sposj = ""
        If Not pstring.StartsWith(" ") Then
            If Not alwaysspace Then
                If spos <> " " And spos <> vbLf And spos <> "'" And spos <> "%" And spos <> "." And spos <> "(" And spos <> "=" Then
                    sposj = " "
                End If
            Else
                If spos <> " " And spos <> vbLf Then
                    sposj = " "
                End If

            End If
        End If

        ' Guards Substring(0, 1), which throws on an empty string.
        If pstring <> "" Then
            If pstring.Substring(0, 1) = "," Then sposj = ""
            If pstring = ")" Then sposj = ""
        End If

        selline = pasteline & sposj & pstring

        If ec.SelectedText <> "" Then ec.SelectedText = ""
        ec.InsertText(lineno, lenline, selline)
        set_undoredo()
        ec.Focus()

    End Sub

    ''' <summary>
    ''' Saves the window position every time the form loses activation, with the same 2, 6 arguments
    ''' used on load and close.
    ''' </summary>
    Private Sub dbasql_Deactivate(eventSender As Object, eventArgs As EventArgs) Handles Me.Deactivate
        window_savepos_simple(Me, 2, 6)
    End Sub

    ''' <summary>
    ''' Resets every per-window state field to its default, ending with IsInitialised = False.
    ''' </summary>
    Private Sub Form_Initialize_Renamed()
        curr_change_no = 0
        max_change_no = 0
        bypass_hist = False
        changed_tablist = False
        histno = 0
        ctype_Renamed = ""
        lstvaltype = ""
        comvalsclicked = False
        tlist = ""
        slotno = 0
        sql_syntax = False
        cols_sorted = 0
        dbasql_tab = Nothing
        debug_pos = 0
        wrapmode = False
        linenumbers = False
        listboxesatbot = False
        listboxpos = 0
        showdata = False
        is_modified = False
        get_sql_text_partial = False
        dbtrans = False
        display_table_mode = False
        runningquery = False
        dbasql_return_parms = ""
        lastactivate = 0
        toollist = ""
        default_toollist = ""
        toolbar_id = ""
        showcaption = 0


        toollist_edit = ""
        default_toollist_edit = ""
        toolbar_id_edit = ""
        showcaption_edit = 0

        elap = ""
        retrieved_text = ""
        retrieve_status = False
        opt_enable_rlmode_on_Ctrl_Shift = False

        IsInitialised = False

    End Sub
    ''' <summary>
    ''' The order matters. The undo slots must exist before set_undoredo runs, and loading_form is
    ''' cleared just before form_resize, which does nothing while loading_form is True.
    ''' </summary>
    Private Sub dbasql_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        Dim wtitle As String
        Dim sizepercent As Integer

        showcaption = 0
        showcaption_edit = 0
        get_sql_text_partial = False
        bypass_hist = False

        initialise_form(Me)

        init_menu()

        Dim i As Integer

        ' Every undo_hist slot from the lower to the upper bound gets its own Hist, so later code
        ' finds no Nothing elements.
        For i = undo_hist.GetLowerBound(0) To undo_hist.GetUpperBound(0)
            undo_hist(i) = New Hist

        Next

        'Set up SQL window toolbar, for opening/updating/creating data/cancel query/commit/rollback
        ModMenuToolBar.init_ts(ts)
        ModMenuToolBar.init_context_menu(mentc)

        ' Built-in layout for the SQL toolbar as comma-separated item ids; an empty entry appears
        ' between consecutive commas. get_toolbar_info is called with the id "sql" and this string
        ' as the default.
        default_toollist = "conn:d:0,reconn:d:0,sql:d:0,open:r,save,saveas:d:0,,table:r,,reset,history,viewl,viewg,,run,explain:d:0,selcurrent:d:0,db2:d:0,pause,abort,search,export,query,summary,chart,,anal:r,sum:d:0,distinct:d:0,analcol:d:0,dupcol:d:0,,dbslist:c:2,,mrowsl:l,mrows:c:2"
        toolbar_id = "sql"
        toollist = get_toolbar_info(toolbar_id, default_toollist, showcaption)

        'Set up sql edit window toolbar
        ModMenuToolBar.init_ts(tsed)
        default_toollist_edit = "rownum:d:0,cut,copy,paste,find,findnext,replace,goto:d:0,editfile,,brak:d:0,braksel:d:0,undo,redo,,cancel,,comment,uncomment,commb:d:0,uncommb:d:0,,format,unformat,book:d:0,booknext:d:0,bookprev:d:0"
        toolbar_id_edit = "sqls"
        toollist_edit = get_toolbar_info(toolbar_id_edit, default_toollist_edit, showcaption_edit)

        show_toolbar()

        If ts.Items("dbslist") IsNot Nothing Then
            ' Widens the database list to 160. The string "160" is converted implicitly to an
            ' integer width.
            ts.Items("dbslist").Size = New Size("160", ts.Items("dbslist").Height)
        End If

        ModMenuToolBar.init_ts(tsCol)

        tsCol.ImageList = dbamdi.imglAQT

        show_toolbar_col()

        tcgrid.DrawMode = TabDrawMode.OwnerDrawFixed

        Dim tsm As ToolStripMenuItem
        ' Each item is copied to tsm, given its image through set_menu_image, and assigned back to
        ' its field. The same three steps repeat for every item below.
        tsm = menshowrow
        set_menu_image(tsm, "rowdisp")
        menshowrow = tsm

        tsm = ToolStripMenuItem4
        set_menu_image(tsm, "rowupd")
        ToolStripMenuItem4 = tsm

        tsm = ToolStripMenuItem5
        set_menu_image(tsm, "rowdel")
        ToolStripMenuItem5 = tsm

        tsm = ToolStripMenuItem6
        set_menu_image(tsm, "rowdup")
        ToolStripMenuItem6 = tsm

        tsm = mennewrow
        set_menu_image(tsm, "rownew")
        mennewrow = tsm

        tsm = PrintToolStripMenuItem
        set_menu_image(tsm, "print")
        PrintToolStripMenuItem = tsm

        tsm = conXgCell
        set_menu_image(tsm, "copy")
        conXgCell = tsm
        tsm = ToolStripMenuItem8
        set_menu_image(tsm, "copy")
        ToolStripMenuItem8 = tsm

        tsm = ToolStripMenuItem9
        set_menu_image(tsm, "sum")
        ToolStripMenuItem9 = tsm


        ' The default is "Y", so only a stored value other than "Y" turns multiple grids off.
        showMultipleGrids = Get_Setting("Options", "RunSQLMultGrids", "Y") = "Y"
        DisplayMultipeGridsToolStripMenuItem.Checked = showMultipleGrids

        menSplit.Checked = False

        If Not modunicode.keywords1_exists Then
            ' msgflag(7) is cleared before the message is shown, so the missing-keywords warning
            ' appears only while the flag is still True.
            If msgflag(7) = True Then
                msgflag(7) = False
                MsgBox("Note: unable to find keywords file " & keywords1_file & vbCrLf & "Syntax highlighting will not function correctly")
            End If
        End If

        ' sizepercent starts at 0. If it is still 0 after this call, the splitter keeps its
        ' designer position.
        window_setpos_simple(Me, 2, 6, windowname, False, False, sizepercent)

        wtitle = "SQL"
        ' The second window is titled "SQL (2)".
        If dbasql_num > 1 Then wtitle = wtitle & " (" & dbasql_num & ")"

        ' The sequence is incremented before add_button, so each window's button gets a new
        ' number.
        dbasql_seq = dbasql_seq + 1

        button_id = dbamdi.add_button(Me, "sql", wtitle, "B", dbasql_seq, sbutt)
        'Load up table and column drop downs
        Call load_keywords()
        Call load_dbs_list()
        menwrap60.Text = "Wrap to " & opt.WrapLimit.value & " chars"

        If batchapp <> "" Then
            comret.Visible = True
            comret.Text = "Return SQL to " & batchapp
        End If

        histno = 0
        set_undoredo()

        Call build_query_hist()

        Call build_table_hist()

        cols_sorted = optsql_cols_sorted
        curr_change_no = 0
        DisplayFunction = False
        EnquoteName = False

        ' From here on, errors are skipped and the remaining steps still run.
        On Error Resume Next

        loading_form = False

        form_resize()

        menbatch.Visible = aqtv11user


        If sizepercent <> 0 Then
            ' Out-of-range values become 70. For example, 95 becomes 70, and with sc1.Height 600
            ' the splitter lands at 420.
            If sizepercent < 20 Or sizepercent > 90 Then sizepercent = 70

            Dim newsize As Integer = CInt(sc1.Height * sizepercent / 100)

            sc1.SplitterDistance = newsize
        End If

        Call setmode()


    End Sub


    ''' <summary>
    ''' On Windows shutdown the running query is aborted and the close proceeds with no prompts.
    ''' Otherwise the close is cancelled if check_file_save returns True. The close is also
    ''' cancelled if the user answers No while a transaction holds more than zero updated rows.
    ''' Exceptions are swallowed, so the close goes ahead.
    ''' </summary>
    Private Sub dbasql_FormClosing(eventSender As Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim reason As CloseReason = eventArgs.CloseReason


        Dim istr As String

        Try

            If reason = CloseReason.WindowsShutDown Then
                'Abort any ongoing queries
                If dbug Then mod_trace("dbasql detected machine shut down. Issuing abort")
                db.AbortQuery(comabort.Tag)
                Exit Sub
            End If


            'Prompt user to save query file if query has changed
            If check_file_save() Then
                eventArgs.Cancel = True
                Exit Sub
            End If

            If Not db Is Nothing Then
                If Not db.dbobj Is Nothing Then
                    If db.dbobj.InTransaction And db.dbobj.NumRowsUpdated > 0 Then
                        istr = do_msg(4, db)
                        If MsgBox(istr & vbCrLf & "Do you still want to exit?", _
                                   MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) = MsgBoxResult.No Then
                            eventArgs.Cancel = True
                            Exit Sub
                        End If

                    End If

                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only the active MDI child lays itself out on resize.
    ''' </summary>
    Private Sub dbasql_Resize(eventSender As Object, eventArgs As EventArgs) Handles Me.Resize
        If Not dbamdi.ActiveMdiChild Is Me Then Exit Sub
        form_resize()
    End Sub
    ''' <summary>
    ''' A toolbar takes 39 pixels with captions and 26 without. With showcaption 1 and
    ''' showcaption_edit 0, sc1.Top = ts.Top + 39 + 26 + 10. The height is what remains after both
    ''' status bars and a 40-pixel margin.
    ''' </summary>
    Public Sub form_resize()

        If loading_form Then Exit Sub

        Dim libot As Integer
        Dim lihite As Integer

        sc1.Width = Me.Width - 20
        If showcaption = 1 Then libot = 39 Else libot = 26
        If showcaption_edit = 1 Then lihite = 39 Else lihite = 26
        sc1.Top = ts.Top + libot + lihite + 10

        sc1.Height = Me.Height - (sc1.Top) - statsql.Height - statcol.Height - 40

    End Sub
    ''' <summary>
    ''' Clears the data rows of grids stored in tab Tags, drops the link from dbasql_dbadata, and
    ''' closes links to other windows. It then saves the splitter as a percentage. All errors are
    ''' swallowed.
    ''' </summary>
    Private Sub dbasql_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Short
        Dim grid As Xceed.Grid.GridControl
        Dim tp As TabPage

        Try
            save_toolbar_position()

            For Each tp In tcgrid.TabPages
                If Not tp.Tag Is Nothing Then
                    If TypeOf tp.Tag Is Xceed.Grid.GridControl Then
                        grid = CType(tp.Tag, Xceed.Grid.GridControl)
                        grid.DataRows.Clear()
                    End If
                End If

            Next

            ec.Text = ""
            If Not dbasql_dbadata Is Nothing Then dbasql_dbadata.dbadata_dbasql = Nothing

            dbamdi.CloseSQLLinkToGuiWindow(Me)
            dbamdi.CloseSQLLinkToDataWindow(Me)
            close_replace_window()


            ' For SplitterDistance 300 and Height 500 this gives 60. A height of 0 gives 0, which
            ' the 20 to 90 check turns into 70, the same range load accepts.
            If sc1.Height > 0 Then
                i = CShort(sc1.SplitterDistance * 100 / sc1.Height)
            Else

                i = 0
            End If

            If i < 20 Or i > 90 Then i = 70

            window_savepos_simple(Me, 2, 6, False, i)

            dbamdi.do_unload(Me)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles both Click and SelectedIndexChanged. The identity check stops a second event for the
    ''' same column from clearing lstval and refreshing the status again.
    ''' </summary>
    Private Sub lstcol_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles lstcol.Click, lstcol.SelectedIndexChanged
        Try


            If lstcol.SelectedItem Is Nothing Then
                Exit Sub
            End If

            If Not TypeOf lstcol.SelectedItem Is QTabCol Then
                Exit Sub

            End If

            Dim xli As QTabCol = CType(lstcol.SelectedItem, QTabCol)

            If selected_col Is xli Then
                Exit Sub
            End If

            lstval.Items.Clear()

            selected_col = xli

            ctype_Renamed = xli.coltype

            statcol1.Text = xli.Colname
            statcol2.Text = xli.coltypefull
            statcol3.Text = Replace(xli.coldesc, vbCrLf, " ")

            set_col_buttons()

            Dim bchktdate As Boolean
            ' bchktdate stays False when db is Nothing, which hides the date checkbox.
            ' resize_picture1 runs only when the visibility actually changes.
            If Not db Is Nothing Then bchktdate = set_chktdate_visible(ctype_Renamed)
            If bchktdate <> chktdate.Visible Then
                chktdate.Visible = bchktdate
                resize_picture1()
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' With txttabid "t1" checked, a formatted name "COL" becomes "t1.COL" before it is inserted.
    ''' </summary>
    Private Sub lstcol_DoubleClick(eventSender As Object, eventArgs As EventArgs) Handles lstcol.DoubleClick

        Dim sval As String

        sval = format_col_name(db, lstcol.Text)

        If txttabid.Text <> "" And chktabid.CheckState = CheckState.Checked Then
            sval = txttabid.Text & "." & sval
        End If

        If sval <> "" Then
            addcolname_new(sval)
        End If

    End Sub
    ''' <summary>
    ''' Both this handler and lstcol_MouseDown1 are attached to lstcol.MouseDown; this one has an
    ''' empty body.
    ''' </summary>
    Private Sub lstcol_MouseDown(eventSender As Object, eventArgs As MouseEventArgs) Handles lstcol.MouseDown

    End Sub

    Private Sub lstcol_MouseDown1(sender As Object, e As MouseEventArgs) Handles lstcol.MouseDown

        Dim ypos As Integer

        ypos = e.Y + 65

        ' On a right-click, several selected columns get just LSTMENU. A single column with a
        ' known type gets a function menu built for that type. With no column type yet, no menu is
        ' shown and a hint appears in the status bar.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lstcol.SelectedItems.Count > 1 Then
                cmlstcol.Items.Clear()
                cmlstcol.Items.Add(LSTMENU)
                lstcol.ContextMenuStrip = cmlstcol
            Else
                If ctype_Renamed = "" Then
                    statsql.Text = "You must click on a column to select it"
                    lstcol.ContextMenuStrip = Nothing
                Else
                    build_func_menu(db, cmlstcol, ctype_Renamed, False)
                    lstcol.ContextMenuStrip = cmlstcol
                End If
            End If


        Else

        End If


    End Sub

    ''' <summary>
    ''' Updates the hint in Label2 to match single or multiple selection, but leaves it alone during
    ''' dbtrans.
    ''' </summary>
    Private Sub lstcol_MouseMove(eventSender As Object, eventArgs As MouseEventArgs) Handles lstcol.MouseMove

        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim keybstate As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)

        'Show applicable table statistics
        If lstcol.SelectedItems.Count > 1 Then
            If Not dbtrans Then Label2.Text = "Right-click to add the columns to your SQL."
        Else
            If Not dbtrans Then Label2.Text = "Double-click to add the column to your SQL. Right-click for sample column functions."
        End If
    End Sub
    Private Sub lstcolu_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs)
    End Sub
    Private Sub lstcolu_DoubleClick(eventSender As Object, eventArgs As EventArgs)
    End Sub
    Private Sub lstcolu_MouseDown(eventSender As Object, eventArgs As MouseEventArgs)
    End Sub
    Private Sub lstcolu_MouseMove(eventSender As Object, eventArgs As MouseEventArgs)
    End Sub

    ''' <summary>
    ''' Turns the "&lt;newline&gt;" and "&lt;tab&gt;" entries into the real characters. alwaysspace
    ''' is True, so only a preceding space or line feed suppresses the separator.
    ''' </summary>
    Private Sub lstop_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles lstop.Click

        Dim sval As String

        If lstop.Text = "<newline>" Then
            sval = vbCrLf
        ElseIf lstop.Text = "<tab>" Then
            sval = vbTab
        Else
            sval = lstop.Text
        End If

        do_paste_Net(sval, True)

        lastinsert = ""

        Call listbox_message()

    End Sub
    ''' <summary>
    ''' Shows the note only when the status text is empty, so existing messages are not overwritten.
    ''' </summary>
    Public Sub listbox_message()

        If Len(statsql.Text) = 0 Then statsql.Text = "Note: use File>Edit Keywords to edit the listbox entries"

    End Sub
    Private Sub lstop_MouseDown(eventSender As Object, eventArgs As MouseEventArgs) Handles lstop.MouseDown

        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim keybstate As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)


    End Sub
    ''' <summary>
    ''' Shows the operator hint unless dbtrans is set.
    ''' </summary>
    Private Sub lstop_MouseMove(eventSender As Object, eventArgs As MouseEventArgs) Handles lstop.MouseMove

        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim keybstate As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)

        If Not dbtrans Then Label2.Text = "Click to add the operator to your SQL. You can edit the Operators with File>Edit Keywords"


    End Sub
    Private Sub lstsql_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles lstsql.Click
        Dim sval As String

        sval = lstsql.Text

        do_paste_Net(sval, True)
        lastinsert = ""

        ' lastinsert becomes "(" for an entry longer than one character that ends in "(", such as
        ' "COUNT(". A lone "(" leaves it empty.
        If lstsql.Text.Length > 1 Then
            If lstsql.Text.Substring(lstsql.Text.Length - 1) = "(" Then
                lastinsert = "("
            End If
        End If

        Call listbox_message()


    End Sub

    Private Sub lstsql_MouseDown(eventSender As Object, eventArgs As MouseEventArgs) Handles lstsql.MouseDown

        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim keybstate As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)


    End Sub
End Class
