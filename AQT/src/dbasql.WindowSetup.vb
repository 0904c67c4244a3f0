' Sets up the SQL window: it puts images on the menus, copies the edit menu into the editor's
' context menu, and loads keyword lists from files. It also arranges the list-box panels for the
' chosen layout and turns the SQL in the editor into a list of tables. build_table_list calls
' parse_sql, which refills QB.QTabs through InterpretSQL. build_table_list then reads QB.QTabs to
' fill lsttab, pick a table through new_table and change_table, show one with display_tab, or
' offer a popup menu of tables. listboxpos, showdata, listboxesatbot, dbasql_tab and QB are shared
' by these methods.
Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each set_menu_image call gives an item an image by key name; comabort is a button, so it
    ''' goes through set_button_image instead.
    ''' </summary>
    Private Sub init_menu()
        Dim mm As System.Windows.Forms.ToolStripMenuItem

        init_menubar(MainMenu1)
        set_menu_image(menconn, "conn")

        set_menu_image(menreconnect, "reconn")

        set_menu_image(menget, "open")

        set_menu_image(mensave, "save")

        set_menu_image(menanother, "sql")

        set_menu_image(menprint, "print")

        set_menu_image(menhist, "history")

        set_menu_image(menrunquery, "run")


        set_menu_image(meneditor, "editfile")

        set_menu_image(_mencomm_0, "comment")

        set_menu_image(_mencomm_1, "uncomment")

        set_menu_image(mencommb, "commb")

        set_menu_image(menuncommb, "uncommb")

        set_menu_image(mendb2, "db2")

        set_menu_image(menrunc, "selcurrent")

        set_menu_image(menformat, "format")

        set_menu_image(menunformat, "unformat")

        set_menu_image(_menbrak_0, "brak")

        set_menu_image(_menbrak_1, "braksel")

        set_menu_image(menclear, "cancel")

        set_menu_image(mencopysel, "copy")

        set_menu_image(mencut, "cut")

        set_menu_image(menpastepos, "paste")

        set_menu_image(_menfind_0, "find")
        set_menu_image(_menfind_1, "findnext")
        set_menu_image(_menfind_2, "replace")

        set_menu_image(mengoto, "goto")

        set_menu_image(menundo, "undo")

        set_menu_image(menredo, "redo")

        set_menu_image(mencase0, "lcase")

        set_menu_image(mencase1, "ucase")

        set_menu_image(menfilter, "search")

        set_menu_image(menfile, "export")

        set_menu_image(menrows, "sum")

        set_menu_image(mendistinct, "distinct")

        set_menu_image(menanal, "analcol")

        set_menu_image(mendup, "dupcol")

        set_menu_image(mendata, "viewg")

        set_menu_image(mendbs, "dbs")

        set_menu_image(menhelp, "help")

        set_menu_image(menbook, "book")

        set_menu_image(menbookp, "bookprev")

        set_menu_image(menbookn, "booknext")

        set_menu_image(menoraout, "oradbms")

        set_button_image(comabort, "abort")

        set_menu_image(mensumm, "summary")
        'now build the context menu


        AddHandler mencaset.DropDownItemClicked, AddressOf cm_DropDownItemClicked

        ' cmsql shares the main menu's image list, so items copied from menedit by the next call
        ' can show the same images.
        cmsql.ImageList = MainMenu1.ImageList
        FillContextMenuFromMenu(cmsql, menedit, False)

        DisplayMultipeGridsToolStripMenuItem.Checked = showMultipleGrids
        ' Only top-level context items that have sub-items get cm_DropDownItemClicked; deeper
        ' nested items get no handler here, and items without sub-items get none either.
        For i As Integer = 0 To cmsql.Items.Count - 1
            If TypeOf (cmsql.Items(i)) Is ToolStripMenuItem Then
                mm = CType(cmsql.Items(i), ToolStripMenuItem)

                If mm.DropDownItems.Count > 0 Then
                    AddHandler mm.DropDownItemClicked, AddressOf cm_DropDownItemClicked
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Lines before a "&lt;opslist&gt;" line go to lstsql and keywordlist, and lines after it go to
    ''' lstop; the marker itself is never added. For example, "select", "from", "&lt;opslist&gt;",
    ''' "=" gives lstsql select and from, and lstop =.
    ''' </summary>
    Private Sub load_keywords()
        ' fills the window with keywords
        Dim lines As Collection
        Dim line As String
        Dim i As Short
        Dim is_op As Boolean
        ' Any error jumps to hell, which reports it and leaves the lists only partly filled.
        On Error GoTo hell
        keywordlist = New Collection
        lstsql.Items.Clear()
        lstop.Items.Clear()
        lines = read_file_lines(sql_keywords_file)

        ' With no lines from the file, entries 1 to 30 of the built-in arrays are used, skipping
        ' empty ones; these fallback keywords are not added to keywordlist.
        If lines.Count = 0 Then
            For i = 1 To 30
                If Len(lstsql_array(i)) > 0 Then lstsql.Items.Add(lstsql_array(i))
            Next i
            For i = 1 To 30
                If Len(lstop_array(i)) > 0 Then lstop.Items.Add(lstop_array(i))
            Next i
        End If


        For Each line In lines
            If line = "<opslist>" Then
                is_op = True
            Else
                If is_op Then
                    lstop.Items.Add(line)
                Else
                    lstsql.Items.Add(line)
                    keywordlist.Add(line)

                End If
            End If
        Next
        Exit Sub
hell:
        Call err_msg_simple("load_keywords", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Each line of the file is added as it stands; on an exception the error is reported, and
    ''' keywordlistIntell keeps whatever was added before it.
    ''' </summary>
    Private Sub load_intellKeywords()
        Dim lines As Collection
        Dim line As String
        Try
            keywordlistIntell = New Collection
            lines = read_file_lines(sql_keywords_Intell_file)

            For Each line In lines

                keywordlistIntell.Add(line)

            Next
        Catch ex As Exception
            err_msg_simple("dbasql_new > load_intellkeywords: ", ex.Message, "")
        End Try

    End Sub

    Private Sub new_table(ByRef tab As QTab, Optional ByRef correl As String = "")
        ' On tab page 1, or in layout 0, the current table is not changed; only the first lsttab
        ' entry is selected and focus returns to the editor.
        If ss.SelectedIndex = 1 Or listboxpos = 0 Then
            If lsttab.Items.Count > 0 Then lsttab.SelectedIndex = 0
            ec.Focus()
        Else
            change_table(tab, correl)
        End If
    End Sub


    Private Sub unused_set_grid_tags(ByVal xg As Xceed.Grid.GridControl, ByVal qcols As Collection)
    End Sub

    Private Sub unused_set_linenumbers()

    End Sub


    ''' <summary>
    ''' listboxpos picks the layout: 0 moves the four list panels into Picture1, 1 puts them back on
    ''' the four tab pages, and 2 moves neither.
    ''' </summary>
    Private Sub setup_window()
        ' The handler resumes at the next statement, so a failing step is skipped and the rest of
        ' the layout still runs.
        On Error GoTo hell
        setup_buttons_anal()
        Select Case listboxpos
            Case 0
                sc1.Panel2Collapsed = False
                sc2.Panel2Collapsed = True
                Picture1.Visible = True
                Picture2.Visible = Not showdata
                ' listboxesatbot records where the panels sit, so they are reparented only when
                ' the layout actually changes.
                If Not listboxesatbot Then
                    pansql.Parent = Picture1
                    pancol.Parent = Picture1
                    panops.Parent = Picture1
                    panvals.Parent = Picture1

                    pansql.Top = 5
                    pancol.Top = 5
                    panops.Top = 5
                    panvals.Top = 5
                    listboxesatbot = True
                End If
                resize_picture1()

            Case 1
                sc1.Panel2Collapsed = Not showdata
                sc2.Panel2Collapsed = False
                Picture1.Visible = showdata
                Picture2.Visible = False
                If listboxesatbot Then
                    pansql.Parent = Me._ss_TabPage0
                    pancol.Parent = Me._ss_TabPage1
                    panops.Parent = Me._ss_TabPage2
                    panvals.Parent = Me._ss_TabPage3
                    listboxesatbot = False
                End If
                resize_ss()
            Case 2
                sc1.Panel2Collapsed = Not showdata
                sc2.Panel2Collapsed = True
                Picture1.Visible = showdata

                Picture2.Visible = False

        End Select

        tcgrid.Visible = showdata
        menrefg.Enabled = showdata
        If Picture1.Visible Then
            resize_picture1()
        End If

        ' Lists show in layout 1 always, in layout 0 only while data is hidden, and never in
        ' layout 2.
        Dim listsVisible As Boolean = (listboxpos = 0 And Not showdata) Or (listboxpos = 1)
        lstsql.Visible = listsVisible
        lstcol.Visible = listsVisible
        lstop.Visible = listsVisible
        lstval.Visible = listsVisible


        Exit Sub

hell:
        Resume Next
    End Sub

    Sub build_table_list(Optional ByRef showfirst As Boolean = True, Optional ByRef display_table As Boolean = False, Optional ByRef showpopup As Boolean = False, Optional ByRef show_column_msg As Boolean = True, Optional ByVal RefreshColList As Boolean = False)
        Dim i As Short
        Dim s, t As String
        Dim tabid As Short
        Dim Qtab As QTab
        Dim lasti As Short
        Dim Ttemp As String
        Dim mm As System.Windows.Forms.ToolStripMenuItem
        Dim point1 As Point
        Dim get_cols As Boolean

        On Error GoTo hell
        ' Nothing is built when check_database fails.
        If Not check_database() Then Exit Sub
        ' parse_sql refills QB.QTabs, which the rest of this method reads.
        parse_sql(ec.Lines.Length)
        lasti = QB.QTabs.Count
        tabid = 0
        For Each Qtab In QB.QTabs
            If Qtab.IsExpression Then
                t = "(expression)"
                s = Qtab.ExpressionB

            Else
                t = Qtab.TabName
                s = t
            End If

            If Not (dbasql_tab Is Nothing) Then
                ' Names without a dot are compared with the bare table name, qualified ones with
                ' the quoted name, ignoring case.
                If InStr(t, ".") = 0 Then
                    Ttemp = dbasql_tab.tname
                Else
                    Ttemp = dbasql_tab.tabname_quoted
                End If
                If StrComp(t, Ttemp, vbTextCompare) = 0 Then tabid = i
            End If

        Next

        ' lasti holds the table count; with none found, the user is told only when show_column_msg
        ' is set, and otherwise the method goes on.
        If lasti = 0 And show_column_msg Then
            s = "Could not find a table in your SQL"
            statsql.Text = s
            MsgBox(s, vbInformation)
            Exit Sub
        End If
        If opt.SQL_HighlightTableCols(db) Then Call HighlightTableCols(True)
        ' Without display_table, lsttab is rebuilt from every parsed table and the first one is
        ' shown as its text.
        If Not display_table Then
            lsttab.Items.Clear()
            For Each Qtab In QB.QTabs
                lsttab.Items.Add(Qtab)
                'also clear tabinfo with same name if it exists
                'so we get the latest colum info
                If RefreshColList Then
                    ' When refreshing, any of the four tabinfo slots holding this table is blanked
                    ' so its column info is fetched again.
                    For i = 1 To 4
                        If tabinfo(i).tname = Qtab.tabname_quoted Then
                            tabinfo(i).tname = ""
                        End If
                    Next
                End If
            Next
            If QB.QTabs.Count > 0 Then
                Qtab = QB.QTabs.Item(1)
                lsttab.Text = Qtab.ToString
            End If
            ec.Focus()
        ElseIf Not showpopup Then
            'just set current tablename to first in list
            If lasti > 0 Then
                Qtab = QB.QTabs.Item(1)
                Call new_table(Qtab, Qtab.Correl)
            End If
        ElseIf lasti = 1 Or showfirst Then
            Qtab = QB.QTabs.Item(1)
            If display_table Then
                display_tab(Qtab.TabName)
            Else
                get_cols = False 'for now, as we may have changed the tabname
                If get_cols_for_table(Qtab, get_cols) Then
                    lsttab.Text = Qtab.TabName
                    change_table(Qtab, Qtab.Correl)
                End If
            End If

        Else
            'create a context menu and let user choose tables
            cmtabs.Items.Clear()
            For Each Qtab In QB.QTabs
                ' Each popup item carries its QTab in Tag; display_table_mode records whether the
                ' chosen table should then be displayed.
                mm = CType(cmtabs.Items.Add(Qtab.formatted_name), ToolStripMenuItem)
                With mm
                    .Tag = Qtab
                    .Visible = True
                End With
            Next


            display_table_mode = display_table
            ' Cursor.Position is in screen coordinates, and Show(ec, point) expects coordinates
            ' relative to the editor, hence the conversion.
            point1 = ec.PointToClient(Cursor.Position)
            cmtabs.Show(ec, point1)
        End If
        Exit Sub
hell:
        s = "sql_build_tlist"
        Call err_msg_simple(s, Err.Description, "")
    End Sub

    Private Sub parse_sql(ByVal ecLinesLength As Integer, Optional ByRef querysql As String = "")
        Dim newsql, s1 As String
        Dim len_str1 As Short
        Dim s2 As String
        Dim get_requery As Boolean

        Try
            ' The comment below notes that highlighted text, if any, is what gets used; s1 is that
            ' text trimmed and cut to 10000 characters.
            newsql = GetSQLText_Net(ec, ecLinesLength, get_sql_text_partial, 3, 100)

            s1 = Trim(newsql)  ' newsql = run the highlighted text, if any
            s1 = strLeft(s1, 10000)

            If newsql = "" Then Exit Sub
            If strLeft(newsql, 6) = "<file>" Then Exit Sub

            s2 = " "
            len_str1 = 5
            words_count = splitup_line_simple(s1, s2, len_str1, words, True, False, True, False, "", False, False, False)

            ' Two words or fewer are taken as a table name with an optional alias, so "emp e"
            ' becomes "select * from emp e".
            If words_count <= 2 Then
                newsql = "select * from " & s1
                ' we have the table - generate the sql
            Else
                get_requery = False
                ' Otherwise get_sql_text is called, and newsql becomes the first entry of words
                ' that does not start with "--"; if there is none, the status bar reports no
                ' tables.
                get_sql_text(get_requery, db, False, "")
                newsql = ""
                For i As Integer = 1 To words_count
                    If strLeft(words(i), 2) <> "--" Then
                        newsql = words(i)
                        Exit For
                    End If
                Next
                If Len(newsql) = 0 Then
                    statsql.Text = "No tables in query"
                    Exit Sub
                End If

            End If

            ' The table list is cleared before InterpretSQL refills it; querysql returns the text
            ' that was interpreted.
            QB.QTabs.Clear()
            QB.Qopt.tabid_opt = 2
            QB.InterpretSQL(db, newsql, False)
            querysql = newsql

        Catch ex As Exception
            s2 = "parse_sql"
            s1 = ex.Message
            Call err_msg_simple(s2, s1, "")
        End Try
    End Sub

    Private Sub change_font()

    End Sub

    Private Sub change_table(ByVal tab As QTab, ByRef correl As String)
        ' The flag is set even when tab is Nothing and the method leaves early.
        changed_tablist = True


        dbasql_tab = tab
        If dbasql_tab Is Nothing Then Exit Sub
        dbasql_tab.Correl = correl
        ' Only real tables, not expressions, are added to savetabs (limit 10), the table history
        ' menu and the caption; the correlation name is shown either way.
        If Not tab.IsExpression Then
            With dbasql_tab
                set_list_value(.tabname_quoted, savetabs, 10)
                build_table_hist_sm()
                set_caption(True)
            End With

        End If

        txttabid.Text = dbasql_tab.Correl
    End Sub


    Private Sub display_tab(ByRef Tname As String)
        Dim t As String
        Dim returnE As String
        Dim return_icount As Boolean
        Dim rrows As Integer
        Dim requery As AQTQueryReq
        Dim maxrows As Integer
        t = ""
        returnE = ""
        return_icount = False
        rrows = 0
        If Tname = "" Then Exit Sub
        ' A name starting with "(" is an expression and is used after removebrak; any other name
        ' gets its query from get_tabsql.
        If Strings.Left(Tname, 1) = "(" Then
            t = removebrak(Tname)
        Else
            t = get_tabsql(db, Tname, "", "", "", "", "", statsql, comabort, Nothing, "")
        End If

        If t = "" Then
            statsql.Text = "Could not find table " & Tname
        Else
            If dbug Then mod_trace("sql_displaytab", "---------->", "", "", "", "", "", "", "")
            If Not (dbasql_dbadata Is Nothing) Then
                ' A locked data window is unlinked on both sides, so Me.dbasql_dbadata is Nothing
                ' when passed below and the result does not go to that window.
                If dbasql_dbadata.dbadata_locked Then
                    dbasql_dbadata.dbadata_dbasql = Nothing
                    dbasql_dbadata = Nothing
                End If
            End If

            requery = New AQTQueryReq
            ' The query request points back to this window only when data is shown in it.
            If showdata Then requery.sql_window = Me

            maxrows = GetMaxRows(db)


            Call do_sql_new( _
                db, t, maxrows, opt.maxcol(db), Nothing, "S", return_icount, returnE, rrows, False, _
                statsql, comabort, Nothing, False, False, True, False, True, Me, Me.dbasql_dbadata, _
                False, False, 1, False, 1, False, False, False, False, True, _
                False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, _
                abortbutton, Nothing, requery, "", Nothing)
            ' When return_icount stays False, returnE is put in the status bar.
            If Not return_icount Then statsql.Text = returnE
            Cursor.Current = Cursors.Default
        End If

    End Sub

End Class
