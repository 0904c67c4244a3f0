' Adds the SQL editor form's toolbar and statement-handling routines: running statements read from
' files, splitting editor text into statements, switching databases, building the toolbars and
' inserting column names into the query text. Several routines share form fields. words and
' words_count are filled by get_sql_text or do_sql_runfromfile. abort is cleared by get_sql_text
' and checked in the file loop. db is replaced by set_database and read when toolbars are built.
' dbasql_tab is rebuilt on a database change and used by filter_table. set_abort_enabled brackets
' long runs so the abort control is live only while work is in progress.
Imports System.IO
Imports AQTDBInterface
Imports Xceed.Grid
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Collections
Imports Xceed.Grid.Editors


Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form

    ' Toolbar stuff

    Private Sub do_sql_runfromfile(ByRef sql As String, smode As String)
        Dim txt As String
        Dim vs As Integer
        Dim num As Short
        Dim delim As String = opt.semidelim.Item(db)
        Dim first As Boolean = True

        ' EXPLAIN mode is rejected before any file is opened.
        If smode = "X" Then
            MsgBox("Cannot do EXPLAIN with run-from-file " & smode)
            Exit Sub
        End If

        ' words holds at most 1000 pieces; each is trimmed and cut at its first CRLF, so only the
        ' first line of a piece names the file.
        words_count = splitup_line_simple(sql, "<file>", 1000, words, True, False, False, False, "", False, False, False)

        For num = 1 To words_count
            words(num) = words(num).Trim()
            If words(num) <> "" Then
                'Find out where first EOL is
                vs = InStr(words(num), vbCrLf)
                If vs > 0 Then
                    words(num) = Strings.Left(words(num), vs - 1)
                End If
                ' "<startline>" is 11 characters long, so the number starts at vs + 11. For
                ' "c:\a.sql<startline>25", vs = 9, the name is "c:\a.sql" and Mid from position 20
                ' gives "25", so fd_start = 25.
                vs = InStr(words(num), "<startline>")
                If vs = 0 Then
                    fd_start = 0
                    dbalog_fname = words(num)
                Else
                    dbalog_fname = Mid(words(num), 1, vs - 1)
                    txt = Mid(words(num).Trim(), vs + 11)
                    fd_start = Val(txt)
                    If fd_start = 0 Then
                        fd_start = 1
                    End If
                End If
                If fileexists(dbalog_fname, True) Then
                    ' The abort control is enabled only while a file loads, and abort is tested
                    ' after every piece, so an abort stops the remaining files.
                    Call set_abort_enabled(True)
                    ' Only the first existing file sets the dbalog fields. A missing first file
                    ' leaves first True, so the next existing file does the setup.
                    If first Then
                        first = False
                        dbalog_run = False
                        dbalog_file = True
                        dbalog.smode = smode
                        dbalog.queryname_full = dbalog_fname
                        dbalog.dbasql_called = Me
                        dbalog.syntaxonly = sql_syntax
                        dbalog.db = db
                        dbalog.loadgrid_xg(delim, False, False)
                    Else
                        dbalog.loadgrid_xg(delim, True, False)
                    End If
                    Call set_abort_enabled(False)
                Else
                    txt = "Error: file " & dbalog_fname & " does not exist"
                    MsgBox(txt)
                End If
            End If
            If abort Then
                Exit For
            End If
        Next num

        dbalog.Show()
        dbalog.Activate()
        txt = "Ran statements from file " & dbalog_fname
    End Sub

    ''' <summary>
    ''' Splits the editor text into statements in words and returns True when there is at most one
    ''' counted statement. The delim argument is ByRef and receives the delimiter sql_get_delim
    ''' picks for this text. With get_all False, the loop stops as soon as a second counted
    ''' statement is found.
    ''' </summary>
    Private Function get_sql_text(ByRef get_all As Boolean, db As AQTDatabase,
            Optional ByRef always_remove_comments As Boolean = False,
            Optional ByRef delim As String = "") As Boolean
        On Error GoTo errget_sql
        Dim vn As Short
        Dim sqlx As String = ""
        Dim vu As Boolean = False
        Dim vi As Integer
        Dim vh As Integer = 0
        Dim vf As Integer = 0
        Dim vd As Integer = 0
        Dim ve As Integer = 0
        Dim vs As String = ""
        Dim obrac As Boolean
        Dim c As Integer
        Dim rowst As Integer = 0
        Dim isselection As Boolean = False
        Dim numselectables As Short = 0
        Dim sql As String = ""
        words_count = 0
        vn = 0
        c = 1
        obrac = False
        Dim vl As Integer = 0
        abort = False

        If ec.SelectedText <> "" Then
            Call ec_get_selected_rowcol(ec, vh, vf, vd, ve)
            If (vh = vf) And (ve - vd < 6) Then
                isselection = True
            End If
        Else
            isselection = True
        End If

        vl = ec.Lines.Length
        If isselection Then
            vh = 1
            vf = vl
            vd = 1
            ve = 0
        End If
        ' vi starts one below the first line number and is passed on to get_next_sql_stmt_Net,
        ' which advances it.
        vi = vh - 1

        Dim colsp As Collection = New Collection
        Dim cgen As String
        cgen = ec.Text

        colsp = splitup_line_coll(cgen, vbLf, False, False, False, "", False, False, False, False, False)
        ' The delimiter is chosen from a sample of the text: the first line of the editor when the
        ' whole text is used, otherwise the first 30 characters of the selection.
        If isselection Then
            If colsp.Count > 0 Then
                cgen = colsp(1)
            Else
                cgen = ""
            End If
        Else
            cgen = Strings.Left(ec.SelectedText, 30)
        End If

        delim = sql_get_delim(cgen, db, False)
        ' Each call consumes the next statement; the loop ends once obrac is set and the leftover
        ' text vs is empty.
        Do Until obrac And Len(vs) = 0
            sql = ""
            sqlx = get_next_sql_stmt_Net(db, sql, delim, c,
                opt.remove_comments.Item(db) Or always_remove_comments, obrac, ec, vl, vs, vi, rowst,
                vh, vd, vf, ve, vu, colsp,
                Nothing)
            sqlx = Trim(sqlx)
            If Len(sqlx) > 0 Then
                words_count = words_count + 1
                words(words_count) = sqlx
                ' When vu is set the statement is subtracted from the count, unless
                ' isaqtcomm_runable accepts it, which adds it back. Example: statements A (vu
                ' False) and B (vu True, not runnable) give 2 + 0 - 1 = 1, so the function returns
                ' True.
                If vu Then
                    vn = vn + 1
                    If isaqtcomm_runable(sqlx) Then
                        numselectables = numselectables + 1
                    End If
                End If
                If words_count + numselectables - vn > 1 And get_all = False Then
                    Exit Do
                End If
            End If
        Loop
        ' The Return exits before the error label, so the handler runs only on an error, and it
        ' returns False.
        Return (words_count + numselectables - vn) <= 1
errget_sql:
        sql = "get_sql_text"
        err_msg_simple(sql, Err.Description, "")
        Return False
    End Function

    ''' <summary>
    ''' Same statement splitting as get_sql_text, but it takes delim as given and passes Nothing
    ''' instead of a split line collection. vl is set only when the whole editor is used.
    ''' </summary>
    Private Function unused_get_sql_text_Net(ByRef get_all As Boolean, delim As String,
            Optional ByRef always_remove_comments As Boolean = False) As Boolean
        On Error GoTo errget_sql
        Dim vn As Short
        Dim sqlx As String = ""
        Dim vu As Boolean = False
        Dim vi As Integer
        Dim vh As Integer = 0
        Dim vf As Integer = 0
        Dim vd As Integer = 0
        Dim ve As Integer = 0
        Dim vs As String = ""
        Dim obrac As Boolean
        Dim c As Integer
        Dim rowst As Integer = 0
        Dim isselection As Boolean = False
        Dim numselectables As Short = 0
        Dim sql As String = ""
        words_count = 0
        vn = 0
        c = 1
        obrac = False
        Dim vl As Integer

        If ec.SelectedText <> "" Then
            Call ec_get_selected_rowcol(ec, vh, vf, vd, ve)
            If (vh = vf) And (ve - vd < 6) Then
                isselection = True
            End If
        Else
            isselection = True
        End If
        If isselection Then
            vh = 1
            vl = ec.Lines.Length
            vf = vl
            vd = 1
            ve = 0
        End If
        vi = vh - 1
        Do Until obrac And Len(vs) = 0
            sql = ""
            sqlx = get_next_sql_stmt_Net(db, sql, delim, c,
                opt.remove_comments.Item(db) Or always_remove_comments, obrac, ec, vl, vs, vi, rowst,
                vh, vd, vf, ve, vu, Nothing, Nothing)
            sqlx = Trim(sqlx)
            If Len(sqlx) > 0 Then
                words_count = words_count + 1
                words(words_count) = sqlx
                If vu Then
                    vn = vn + 1
                    If isaqtcomm_runable(sqlx) Then
                        numselectables = numselectables + 1
                    End If

                End If
                If words_count + numselectables - vn > 1 And get_all = False Then
                    Exit Do
                End If
            End If
        Loop
        ' Same count rule as get_sql_text: True when words_count + numselectables - vn is at most
        ' 1.
        Return (words_count + numselectables - vn) <= 1
errget_sql:
        sql = "get_sql_text"
        err_msg_simple(sql, Err.Description, "")
        Return False
    End Function

    Private Sub unused_save_grid_info(xg As Xceed.Grid.GridControl, ByRef numcols As Short, ByRef numparms As Short,
                                      ByRef qname As String, ByRef qtime As String, querycols As Collection,
                                      queryparms As Collection,
                                      haslobfiles As Boolean, sql As String)
    End Sub

    ''' <summary>
    ''' Find Next on the edit toolbar follows the enabled state of the find menu item.
    ''' </summary>
    Private Sub set_refind()
        Call butt_setenabled(tsed, "findnext", _menfind_1.Enabled)
    End Sub

    ''' <summary>
    ''' Abort and run-new are always set opposite, so a new run cannot start while abort is live.
    ''' </summary>
    Private Sub set_abort_enabled(ByRef enab As Boolean)
        comabort.Enabled = enab
        Call butt_setenabled(ts, "abort", enab)
        comrunnew.Enabled = Not enab
    End Sub

    ''' <summary>
    ''' Switches the form to new_db. Nothing happens for Nothing or for the database already in use,
    ''' so colors, the caption and the table info are rebuilt only on a real change.
    ''' </summary>
    Private Sub set_database(ByRef new_db As AQTDatabase)
        'Sets the syntax colors

        Dim schema As String, cname As String, tname As String, correl As String
        Dim procname As String = "cmbdbs_click"

        On Error GoTo err_cmbdbs_click
        If new_db Is Nothing Then
            Exit Sub
        End If
        If new_db.Equals(db) Then
            Exit Sub
        End If

        db = new_db
        set_backcolor(Me, new_db)
        Call apply_syntax_colors()
        statsql.Text = "Database changed to " & db.Name
        'Update dbasql_tab if it exists
        If Not dbasql_tab Is Nothing Then
            cname = dbasql_tab.dbname
            schema = dbasql_tab.Schema
            tname = dbasql_tab.tname
            correl = dbasql_tab.Correl
            QB.QTabs.Clear()
            dbasql_tab = QB.AddTable(db, "", cname, schema, tname, correl, False, True)
            If ss.SelectedIndex = 2 Then
                Call get_cols_for_table(dbasql_tab, False)
            End If
        End If

        Call set_caption(True)
        Call setmode()
        ' The actions list is loaded unless the admin option hides it for this database, in which
        ' case the mencret menu is hidden.
        If Not opt.adm_hide_adm.Item(db) Then
            load_actions()
        Else
            mencret.Visible = False
        End If

        menoraout.Visible = (db.aqt_type = "O") Or
            adm_showif(db, db.db_group.oradbms, Nothing)

        Exit Sub
err_cmbdbs_click:
        err_msg_simple(procname, Err.Description, "")
        Exit Sub
    End Sub

    ''' <summary>
    ''' The four analysis buttons and the separator after dupcol are shown only when listboxpos is
    ''' 0.
    ''' </summary>
    Private Sub setup_buttons_anal()
        Dim anal_showit As Boolean = (listboxpos = 0)

        butt_setvis(ts, "sum", anal_showit)
        butt_setvis(ts, "distinct", anal_showit)
        butt_setvis(ts, "analcol", anal_showit)
        butt_setvis(ts, "dupcol", anal_showit)
        butt_setvis_sep(ts, "dupcol", anal_showit)
    End Sub

    ''' <summary>
    ''' Builds the main toolbar ts, then the edit toolbar tsed, and sets button states from the
    ''' current db and options. set_refind runs after tsed is built because it sets a button on
    ''' tsed.
    ''' </summary>
    Private Sub show_toolbar()
        'Sets up and shows the toolbars
        Dim text As String = "", tooltip As String = ""

        toollist = get_toolbar_info(toolbar_id, default_toollist, showcaption, 1)
        Call setup_toolbar_ts(ts, toolbar_id, toollist, showcaption)
        ' From here on, errors are ignored, so a button missing from the configured toolbar list
        ' does not stop the rest of the setup.
        On Error Resume Next
        load_dbs_list()
        ' The abort button starts visible but disabled until set_abort_enabled turns it on.
        abortbutton = ts.Items.Item("abort")
        If Not abortbutton Is Nothing Then
            abortbutton.Enabled = False
            abortbutton.Visible = True
        End If
        pausebutton = ts.Items.Item("pause")
        If Not pausebutton Is Nothing Then
            pausebutton.Visible = False
        End If

        butt_setchecked(ts, "viewg", showdata)
        Call butt_setvis(ts, "db2", db2_button_visible())

        Call setup_buttons_anal()

        Dim b As ToolStripSplitButton
        Dim c As ToolStripMenuItem

        ' The "anal" split button gets sum, distinct, analcol and dupcol as drop-down entries,
        ' using the toolbar's own texts. Every entry's Click is routed to table_clicked. Only the
        ' sum entry passes True as the last argument.
        If ts.Items.Item("anal") IsNot Nothing Then
            b = ts.Items.Item("anal")

            Call toolbar_info(toolbar_id, "sum", text, tooltip)
            Call add_toolbar_dropdownitem(b, text, "sum", "sum", False, text, True)
            Call toolbar_info(toolbar_id, "distinct", text, tooltip)
            Call add_toolbar_dropdownitem(b, text, "distinct", "distinct", False, text, False)
            Call toolbar_info(toolbar_id, "analcol", text, tooltip)
            Call add_toolbar_dropdownitem(b, text, "analcol", "analcol", False, text, False)
            Call toolbar_info(toolbar_id, "dupcol", text, tooltip)
            Call add_toolbar_dropdownitem(b, text, "dupcol", "dupcol", False, text, False)


            For Each c In b.DropDownItems
                AddHandler c.Click, AddressOf table_clicked
            Next
        End If
        Call LoadMaxrowsItems(ts)

        toollist_edit = get_toolbar_info(toolbar_id_edit, default_toollist_edit, showcaption_edit, 0)
        Call setup_toolbar_ts(tsed, toolbar_id_edit, toollist_edit, showcaption_edit)

        Call set_undoredo()
        Call set_refind()

        butt_setvis(ts, "export", Not opt.DisableExport.Item(db))
        menout.Visible = Not opt.DisableExport.Item(db)


        Call build_query_hist()
        Call build_table_hist()

        butt_setvis(ts, "explain", ShowExplain(db))
        ' Max-rows is enabled only when regtype is "R" or "X".
        butt_setenabled(ts, "mrows", regtype = "R" Or regtype = "X")
        Call form_resize()
    End Sub

    ''' <summary>
    ''' Builds the column toolbar above the grid from a fixed item list that includes an empty entry
    ''' between sort and sum. The text item "first" becomes a column filter box, 50 wide, starting
    ''' with the text "Filter".
    ''' </summary>
    Private Sub show_toolbar_col()
        'Display the toolbar at top of grid

        Call setup_toolbar_ts(tsCol, "tsCol",
           "refresh,table,sort,,sum,distinct,analcol,dupcol,first:t:1", 0)
        ' distinct, analcol and dupcol start disabled.
        If Not tsCol.Items.Item("distinct") Is Nothing Then
            tsCol.Items.Item("distinct").Enabled = False
        End If
        If Not tsCol.Items.Item("analcol") Is Nothing Then
            tsCol.Items.Item("analcol").Enabled = False
        End If
        If Not tsCol.Items.Item("dupcol") Is Nothing Then
            tsCol.Items.Item("dupcol").Enabled = False
        End If
        If Not tsCol.Items.Item("first") Is Nothing Then
            Dim tb As ToolStripTextBox = tsCol.Items.Item("first")
            AddHandler tb.TextChanged, AddressOf txtcolfilter_TextChanged
            AddHandler tb.Enter, AddressOf txtcolfilter_Enter
            AddHandler tb.Leave, AddressOf txtcolfilter_Leave
            tb.Width = 50
            tb.Text = "Filter"
            Call SetFilterColour(tb)
        End If

    End Sub

    ''' <summary>
    ''' Inserts cname at the selection and chooses what goes before it (nupos) and after it
    ''' (pre_comma) from the text before the selection. A selected "*" is replaced by the bare name.
    ''' String variables left unset are Nothing, which concatenates as empty.
    ''' </summary>
    Public Sub addcolname_new(ByRef cname As String)
        'Adds a column name to the window, according to where we are in case, 
        'We are somewhere after a SELECT and before a FROM but without a DISTINCT
        'We are in a list of columns after the first one, after a comma
        On Error GoTo errkeyup
        Dim pre_comma As String, post_comma As String, lastcar As String
        Dim firstbit As Short, lastbit As Short, repcom As Boolean
        Dim tx As String, nupos As String
        Dim where_array() As String = New String(6) {}
        Init_array(where_array)
        Dim ws As Short = 0, lastws As Short = 0, wreg As String = "", regs As String = ""
        Dim monknick As String = ""
        Dim postdist As String
        Dim linetext As String = ""
        Dim lastline As Integer = 0, lastcol As Integer = 0, firstline As Integer = 0, firstcol As Integer = 0

        regs = ec.SelectedText

        If regs <> "*" Then
            'Get all text from begining of line to the start of the selected text
            Dim preword As String

            Call ec_get_line_col_pos(ec, firstline, lastline, firstcol, lastcol)

            linetext = ec.GetLineText(firstline)
            If firstcol > 0 Then
                preword = UCase(LTrim(Strings.Left(linetext, firstcol - 1)))
            Else
                preword = ""
            End If
            'Get the 1st chars after the selection
            linetext = ec.GetLineText(lastline)
            ' lastcar is the first character after the selection on its last line.
            lastcar = strLeft(Mid(linetext, lastcol), 1)
            If Len(preword) = 0 Then
                If firstline > 0 Then
                    If firstline - 1 > UBound(ec.Lines) Then
                        preword = UCase(ec.GetLineText(firstline - 1))
                    Else
                        preword = ""
                    End If
                End If
            End If
            ' post_comma is the last raw character before the selection, and wreg the last
            ' non-blank one. These decide whether a space is still needed.
            If Len(preword) > 1 Then
                post_comma = strRight(preword, 1)
                wreg = strRight(RTrim(preword), 1)
            End If
            Select Case wreg
                ' After "." the name follows directly, as a qualifier. After "=" a single space is
                ' added unless one is already there. After "(" a ")" is appended unless the next
                ' character already closes it.
                Case "."
                    repcom = False
                    nupos = ""
                Case "="
                    repcom = False
                    nupos = " "
                    If post_comma = " " Then
                        nupos = ""
                    End If
                Case "("
                    repcom = False
                    nupos = ""
                    If lastcar <> ")" Then
                        pre_comma = ")"
                    End If
                ' After a comma, the name gets a leading space unless one is already there. It
                ' gets a trailing ", " that shrinks to "," before a space and to nothing before a
                ' comma.
                Case ","
                    nupos = " "
                    If post_comma = " " Then
                        nupos = ""
                    End If
                    pre_comma = ", "
                    If lastcar = " " Then
                        pre_comma = ","
                    End If
                    If lastcar = "," Then
                        pre_comma = ""
                    End If
                ' Otherwise the current line is prepended and the last keyword among SELECT, ORDER
                ' BY, GROUP BY, SET, WHERE and FROM is found with InStrRev. lastbit stays 9 when
                ' none occurs, and then no separators are added.
                Case Else
                    If ec.CurrentLine > 0 Then
                        preword = UCase(ec.GetLineText(ec.CurrentLine)) & " " & preword
                    End If
                    preword = " " & preword & " "

                    where_array(1) = " SELECT "
                    where_array(2) = " ORDER BY "
                    where_array(3) = " GROUP BY "
                    where_array(4) = " SET "
                    where_array(5) = " WHERE "
                    where_array(6) = " FROM "
                    lastbit = 9

                    lastws = 0
                    For firstbit = 1 To 6
                        ws = InStrRev(preword, where_array(firstbit))
                        If ws > lastws Then
                            lastws = ws
                            lastbit = firstbit
                        End If
                    Next firstbit
                    ' In a SELECT, ORDER BY, GROUP BY or SET list, the name is preceded by ", "
                    ' unless the text ends with the keyword itself. Example: "SELECT A" inserts ",
                    ' cname", while "SELECT" inserts "cname".
                    If lastbit < 5 Then
                        nupos = ", "
                        If lastcar <> " " Then
                            pre_comma = " "
                        End If
                        repcom = False
                        monknick = Trim(where_array(lastbit))
                        If Strings.Right(Trim(preword), Len(monknick)) = monknick Then
                            nupos = ""
                        End If
                        ' A trailing DISTINCT after SELECT, preceded by a space or "(", also
                        ' counts as the start of the list, so no comma is added.
                        If lastbit = 1 Then
                            postdist = Strings.Right(RTrim(preword), 9)
                            If (Strings.Right(postdist, 8)) = "DISTINCT" Then
                                If (Strings.Left(postdist, 1) = " ") Or (Strings.Left(postdist, 1) = "(") Then
                                    nupos = ""
                                End If
                            End If
                        End If
                    End If
            End Select
        End If


        tx = nupos & cname & pre_comma
        Call do_paste_Net(tx, repcom)
        ' lastinsert records that a column was inserted.
        lastinsert = ","
        Exit Sub
errkeyup:
        tx = "add_colname"
        err_msg_simple(tx, Err.Description, "")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Closes the first open form named "dbareplace". The loop exits right after Close because
    ''' closing changes OpenForms during the loop.
    ''' </summary>
    Private Sub close_replace_window()
        Dim fcount As Short
        For fcount = 0 To My.Application.OpenForms.Count - 1
            If My.Application.OpenForms.Item(fcount).Name = "dbareplace" Then
                My.Application.OpenForms.Item(fcount).Close()
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Opens the query dialog for the current table and writes its SQL, plus any filter, into the
    ''' editor. The checks run in order, and check_file_save returning True cancels the filter.
    ''' </summary>
    Private Sub filter_table()
        'Bring up stuff for filtering table or view
        On Error GoTo err_Filt_Net
        If Not check_database() Then
            Exit Sub
        End If

        If check_file_save() Then
            Exit Sub
        End If

        If Not check_dbasql_tab() Then
            Exit Sub
        End If

        If dbasql_tab.Cols.Count = 0 Then
            statsql.Text = "Could not find table " & dbasql_tab.tabname_quoted
            Exit Sub
        End If

        frmquery.ckbCloseWindow.Checked = True
        frmquery.ckbCloseWindow.Enabled = False
        frmquery_query = ""
        frmquery.db = db
        frmquery.comefrom = "S"
        frmquery.detach_window()
        frmquery.Tname = dbasql_tab.tabname_quoted
        frmquery.rowno = 0
        frmquery.setvars()
        frmquery.ShowDialog()
        ' The dialog answers through frmquery_query: "" means nothing was chosen, "*" means no
        ' condition, anything else is used as a where clause. Example: "select * from t" with "a =
        ' 1" becomes "select * from t where a = 1".
        If frmquery_query = "" Then
            Exit Sub
        End If
        Dim showstring As String = dbasql_tab.SQL
        If frmquery_query <> "*" Then
            showstring &= " where " & frmquery_query
        End If
        set_item_text(showstring)

        Dim scol As String = ""
        Dim svset As String = ""
        Call set_query(scol, svset)

        Call ed_goto_end()
        lastinsert = ""
        Exit Sub
err_Filt_Net:
        svset = "data_filt"
        err_msg_simple(svset, Err.Description, "")
        Exit Sub
    End Sub
    ''' <summary>
    ''' With a selection, fills beforetext with every line before the selection plus the start of
    ''' its first line, and fills aftertext with the rest of its last line plus every later line.
    ''' Only the final line has no trailing CRLF. Both stay empty without a selection. An error
    ''' leaves whatever was built so far.
    ''' </summary>
    Private Sub get_sql_text_before_after(ByRef beforetext As String, ByRef aftertext As String)
        On Error GoTo get_sql_err

        Dim vn As Integer = 0
        Dim vd As Integer = 0
        Dim lastline As Integer = 0
        Dim vi As Integer = 0
        Dim laststart As Integer

        beforetext = ""
        aftertext = ""

        If ec.SelectedText <> "" Then
            Call ec_get_line_col_pos(ec, vd, vi, laststart, lastline)
            For vn = 0 To vi - 1
                beforetext = beforetext & ec.GetLineText(vn) & vbCrLf
            Next
            beforetext = beforetext & Strings.Left(ec.GetLineText(vi), vd)
            aftertext = Mid(ec.GetLineText(lastline), laststart + 1) & vbCrLf
            For vn = lastline + 1 To ec.Lines.Length - 1
                aftertext = aftertext & ec.GetLineText(vn) & IIf(vn < ec.Lines.Length - 1, vbCrLf, "")
            Next
        End If
        Exit Sub
get_sql_err:
    End Sub

End Class
