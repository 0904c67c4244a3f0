' Sets the enabled state of buttons and menus, fills status and list text, and loads, saves and
' runs the SQL for the query window. setvars is the entry point. It picks a database, initialises
' ec once, builds dbasql_tab through QB, loads the text or opens the query, applies the window
' options, and then calls set_query, build_table_list and setmode. The routines share form fields
' such as db, dbasql_tab, queryname, querytime and dbtrans, so setmode must run again after the
' transaction or database changes, as the Activated handler does. Errors are reported through
' err_msg_simple or ignored.
Imports System.Runtime.InteropServices
Imports Xceed.Chart.Core
Imports Syncfusion.Windows.Forms.Edit
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO

Partial Friend Class dbasql

    Inherits System.Windows.Forms.Form

#Region " History declarations "
#End Region

    Public WithEvents menseparator As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Returns False when there is no database. Otherwise it returns True if the database group has
    ''' any explain queries, or if any of the MySQLType, sqltype or PostgreSQLType flags is set, or
    ''' if aqt_type is "R". Or evaluates every operand, so db.db_group is read even when a later
    ''' flag is already True.
    ''' </summary>
    Private Function ShowExplain(ByVal db As AQTDatabase) As Boolean
        If (db Is Nothing) Then
            ShowExplain = False
        Else
            ShowExplain = db.db_group.expl_queries.Count > 0 Or
            db.MySQLType Or
            db.sqltype Or
            db.aqt_type = "R" Or
            db.PostgreSQLType
        End If
    End Function

    ''' <summary>
    ''' Enables each column-dependent control only while selected_col is set: the value and constant
    ''' buttons, pictvals, the menus, and the distinct, analcol and dupcol entries in both the anal
    ''' dropdown and tsCol. For a database of type "A", mendistinct keeps its state. Any exception
    ''' ends the update silently.
    ''' </summary>
    Private Sub set_col_buttons()
        Dim d As Boolean
        Try
            d = Not (selected_col Is Nothing)
            Me.comvals.Enabled = d
            comconsts.Enabled = d
            comex.Enabled = d
            If Not db Is Nothing Then
                If db.aqt_type <> "A" Then mendistinct.Enabled = d
            End If
            menanal.Enabled = d
            mendup.Enabled = d
            pictvals.Enabled = d
            If Not ts.Items("anal") Is Nothing Then
                ' Dropdown entries are matched by Name, so renaming an entry stops it following
                ' the column selection.
                For Each menu As ToolStripMenuItem In CType(ts.Items("anal"), ToolStripSplitButton).DropDown.Items
                    If menu.Name = "distinct" Then menu.Enabled = d
                    If menu.Name = "analcol" Then menu.Enabled = d
                    If menu.Name = "dupcol" Then menu.Enabled = d
                Next
            End If
            ' The same three names are used in tsCol so that the toolbar and the dropdown stay in
            ' step.
            butt_setenabled(tsCol, "distinct", d)
            butt_setenabled(tsCol, "analcol", d)
            butt_setenabled(tsCol, "dupcol", d)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Records q as the current query and writes a changed or reopened message to statsql; an empty
    ''' name gives no message. It also clears the modified, read-only and querytimemsg flags, so the
    ''' next activation compares the file time with qt. menreopen is enabled only when a name is
    ''' set.
    ''' </summary>
    Private Sub set_query(ByRef q As String, Optional ByRef qt As String = "")
        If queryname <> q Then
            queryname = q
            If Len(queryname) > 0 Then
                statsql.Text = "Query changed to " & queryname
            End If
        Else
            If Len(queryname) > 0 Then
                statsql.Text = "Query " & queryname & " reopened"
            End If
        End If
        is_modified = False
        set_caption(True)
        menreopen.Enabled = Len(queryname) > 0
        querytime = qt
        querytimemsg = False
        query_read_only = False
        ec.ShowLineNumbers = linenumbers
    End Sub

    ''' <summary>
    ''' Fills the status panels. statcol1 gets the database name. statcol2 gets the quoted table
    ''' name or "(expression)", followed by " | " and the short query name, or just the short name
    ''' when there is no table. For example, quoted table X and short name Q give "X | Q".
    ''' </summary>
    Private Sub set_queryinfo()
        On Error GoTo Err_set_queryinfo
        If Not db Is Nothing Then
            statcol1.Text = db.Name
        Else
            statcol1.Text = "No database"
        End If
        If Not dbasql_tab Is Nothing Then
            If dbasql_tab.IsExpression Then
                statcol2.Text = "(expression)"
            Else
                statcol2.Text = dbasql_tab.tabname_quoted
            End If
        Else
            statcol2.Text = ""
        End If
        If Len(queryname) > 0 Then
            If statcol2.Text = "" Then
                statcol2.Text = get_short_queryname(queryname)
            Else
                statcol2.Text = statcol2.Text & " | " & get_short_queryname(queryname)
            End If
        End If
        Exit Sub
Err_set_queryinfo:
        err_msg_simple("set_queryinfo", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Replaces the contents of lsttab with this one table. Nothing, or a table with an empty
    ''' tname, leaves the list as it is.
    ''' </summary>
    Private Sub set_table_list_one(ByRef Tab As QTab)
        If Not Tab Is Nothing Then
            If Tab.tname <> "" Then
                lsttab.Items.Clear()
                lsttab.Items.Add(Tab)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads t into ec, moves to the beginning and sets focus, then clears is_modified because
    ''' freshly loaded text does not count as an edit. Does nothing when ec is Nothing.
    ''' </summary>
    Private Sub set_item_text(ByRef t As String)
        Try
            If ec Is Nothing Then Exit Sub
            ec.Text = t
            ec.MoveToBeginning()
            ec.Focus()

            is_modified = False
        Catch ex As Exception
            err_msg_simple("dbasql > set_text: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the undo and redo buttons in tsed from ec.CanUndo and ec.CanRedo; errors are ignored.
    ''' </summary>
    Private Sub set_undoredo()
        On Error Resume Next
        If ec Is Nothing Then Exit Sub
        butt_setenabled(tsed, "undo", ec.CanUndo)
        butt_setenabled(tsed, "redo", ec.CanRedo)
    End Sub

    ''' <summary>
    ''' Reads transaction state from db.dbobj.InTransaction. Commit and rollback are enabled, begin
    ''' is disabled and stattran is shown only during a transaction. dbtrans is reset first, so it
    ''' stays False when there is no db or dbobj; the MouseMove hints test it. mensynt is enabled
    ''' when there is no database and otherwise follows db.syntaxchk.
    ''' </summary>
    Public Sub setmode()
        dbtrans = False
        Dim f_istrans As Boolean = False
        mencom.Enabled = False
        menroll.Enabled = False
        menbegin.Enabled = True
        If Not db Is Nothing Then
            If Not db.dbobj Is Nothing Then
                If db.dbobj.InTransaction Then
                    f_istrans = True
                    mencom.Enabled = True
                    menroll.Enabled = True
                    menbegin.Enabled = False
                End If
                dbtrans = db.dbobj.InTransaction
            End If
        End If
        stattran.Visible = f_istrans : statcol.Refresh()

        If db Is Nothing Then
            mensynt.Enabled = True
        Else
            mensynt.Enabled = db.syntaxchk
        End If
    End Sub

    Public Sub setvars(ByRef s As String, ByRef indb As AQTDatabase, Optional ByRef tnq As String = "", Optional ByRef cr As String = "", Optional ByRef Tname As String = "", Optional ByRef qname As String = "", Optional ByRef qtime As String = "", Optional ByRef paste_selected As Boolean = False,
                       Optional ByRef clear_undo_buffer As Boolean = True, Optional ByVal use_window_defaults As Boolean = True, Optional ByVal in_listboxpos As Integer = 0,
                       Optional ByVal in_showdata As Boolean = False, Optional ByVal parse_sql As Boolean = True)
        '
        'Parameters:
        '   s = replacement text
        '   indb = database
        '   tnq is name of table to use
        '   cr = current_row_id to position on if applicable
        '   Tname is the table name
        '   qname is the query name to re-open
        '   qtime is the query file time

        On Error GoTo Err_sql_setvars
        ' position_forms goes up after each stage, and the error handler reports it, so the number
        ' in the message locates the stage that failed.
        Dim t_db As AQTDatabase
        Dim position_forms As Short
        Dim s_temp As String
        position_forms = 0
        t_db = Nothing
        'set the db

        If Not indb Is Nothing Then
            t_db = indb
        Else
            ' With no database passed in, the first entry of Module1.Databases.Databases is taken;
            ' an empty collection leaves t_db as Nothing.
            For Each d As AQTDatabase In Module1.Databases.Databases
                t_db = d : Exit For ' first db
            Next
        End If

        position_forms = position_forms + 1
        set_backcolor(Me, t_db)
        dbasql_dbadata = Nothing

        ' IsInitialised guards one-time setup. AddHandler run again would attach each
        ' ContextChoice handler a second time, so every event would call it twice.
        If Not IsInitialised Then
            IsInitialised = True
            ' db here still holds the form's previous value, because t_db is assigned to db
            ' further down.
            init_ec(ec, False, db, False)

            load_intellKeywords()

            LoadIntellCollectionsRunThread()

            AddHandler ec.ContextChoiceOpen, AddressOf EditControl_ContextChoiceOpen
            AddHandler ec.ContextChoiceBeforeOpen, AddressOf EditControl_ContextChoiceBeforeOpen
            AddHandler ec.ContextChoiceUpdate, AddressOf EditControl_ContextChoiceUpdate
            AddHandler ec.ContextChoiceSelectedTextInsert, AddressOf EditControl_ContextChoiceSelectedTextInsert
            AddHandler ec.ContextChoiceItemSelected, AddressOf EditControl_ContextChoiceSelectedItemSelected
            ec.ContextChoiceSize = New Size(200, 200)
            AddContextImage("blank")
        End If

        menrewrite.Visible = True

        ec.Focus()
        Me.Show()
        position_forms = position_forms + 1
        db = t_db
        QB = New aqtQB
        ' If neither cr nor Tname is given, split_tabname is called with tnq, cr and Tname, and
        ' the table is then added from tnq, or dbasql_tab is cleared when tnq is empty. Otherwise
        ' the table is built directly from cr and Tname.
        If cr = "" And Tname = "" Then
            If Not db Is Nothing Then
                split_tabname(db, tnq, cr, Tname, True, "", "")
            End If
            If tnq <> "" Then
                dbasql_tab = QB.AddTable(db, tnq, True)
            Else
                dbasql_tab = Nothing
            End If
        Else
            dbasql_tab = QB.AddTable(db, "", "", cr, Tname, "", False, True)
        End If
        position_forms = position_forms + 1

        ' s is loaded as plain text only when no query name is passed and none is already open;
        ' otherwise open_query receives it.
        If qname = "" And queryname = "" Then
            set_item_text(s)
        Else
            open_query("", s, True)
        End If
        position_forms = position_forms + 1

        query_read_only = False

        listboxesatbot = False
        ' With use_window_defaults set, list position and data display come from Module1 options;
        ' otherwise the passed values are used, with in_listboxpos narrowed to Short.
        If use_window_defaults Then
            listboxpos = Module1.optsql_listboxpos
            showdata = Module1.optsql_showdata
        Else
            listboxpos = CType(in_listboxpos, Short)
            showdata = in_showdata
        End If

        linenumbers = Module1.optsql_linenumbers
        menline.Checked = linenumbers
        ec.ShowLineNumbers = linenumbers

        position_forms = position_forms + 1
        wrapmode = Module1.optsql_wrapmode
        menwrap.Checked = wrapmode
        ec.WordWrap = wrapmode

        If Not db Is Nothing Then ' don't show all the time as some users may think this option only works for Oracle
            menoraout.Visible = (db.aqt_type = "O" Or adm_showif(db, db.db_group.oradbms, Nothing))
        End If
        position_forms = position_forms + 1

        setup_window()

        ss.SelectedIndex = Module1.optsql_tab

        ' set_query runs after the text is loaded, so the name and qtime it records, and the flags
        ' it clears, apply to the content now in ec.
        set_query(qname, qtime)
        position_forms = position_forms + 1

        statsql.Text = "" ' clear "p columns found" or whatever

        ' Without a database the remaining steps are skipped, including the undo reset, menu
        ' shortcuts, load_actions and setmode.
        If db Is Nothing Then GoTo exit_sql_setvars

        position_forms = position_forms + 1

        If Not ts.Items("dbslist") Is Nothing And Not db Is Nothing Then
            ts.Items("dbslist").Text = db.Name
        End If

        position_forms = position_forms + 1
        ' parse_sql = False skips build_table_list.
        If parse_sql Then build_table_list(True, False, False, False, False)
        position_forms = position_forms + 1

        ' The undo buffer is reset after the text is loaded, so undo cannot return to the earlier
        ' content; set_undoredo then refreshes the buttons.
        If clear_undo_buffer Then
            ec.ResetUndoInfo()
        End If
        set_undoredo()

        ' Apply menu shortcut keys from stored settings
        s_temp = Get_Setting("Menu", windowname, "", False, False)
        ' Stored shortcut settings are applied to the main menu of the parent form, which is cast
        ' to dbamdi.
        If s_temp <> "" Then
            Call ApplyMenuShortCutKeys(CType(MdiParent, dbamdi).MainMenu1.Items, s_temp, True)
        End If

        load_actions()

        setmode()
        Exit Sub
Err_sql_setvars:
        err_msg_simple("sql_setvars", Err.Description, CStr(position_forms))
        Exit Sub
exit_sql_setvars:
    End Sub

    ''' <summary>
    ''' Saves savesql to dbasave_fname and returns whether it succeeded. It refuses unless regtype
    ''' is "R" or "X", and refuses *.qry files. CanChangeQuery is asked with "change" for an
    ''' existing file and "create" for a new one; if it refuses, the caller's
    ''' ReturnValueIfUserChoosesNotToSaveSharedQuery is returned. After a save, querytime is read
    ''' back from the file, so the Activated check does not treat the save as an outside change.
    ''' </summary>
    Private Function sql_query_save(ByRef dbasave_fname As String, ByRef savesql As String,
                                   Optional ByRef showmsg As Boolean = True, Optional showmsg_in_taskbar As Boolean = True,
                                   Optional ByVal ReturnValueIfUserChoosesNotToSaveSharedQuery As Boolean = False) As Boolean
        Dim newquery As Boolean
        Dim imported As Boolean
        On Error GoTo Err_qs
        Dim retval As Boolean = False

        If regtype <> "R" And regtype <> "X" Then
            MsgBox(unreg)
            newquery = False : GoTo exit_sql_query_save
        End If

        If IsQryFile(dbasave_fname) Then
            MsgBox("Cannot save a *.qry file")
            GoTo exit_sql_query_save
        End If

        Dim changeType As String
        If fileexists(dbasave_fname, True) Then
            changeType = "change"
        Else
            changeType = "create"
        End If
        If Not CanChangeQuery(dbasave_fname, changeType, showmsg) Then
            Return ReturnValueIfUserChoosesNotToSaveSharedQuery
        End If

        ' Only text with no CR LF pair is converted: each bare LF becomes CR LF. So "a" LF "b"
        ' becomes "a" CR LF "b", while text that already holds one CR LF is left unchanged.
        If InStr(savesql, Chr(13) & Chr(10)) = 0 Then savesql = Replace(savesql, Chr(10), Chr(13) & Chr(10))

        If numparms > 0 Or Not newquery Then
            retval = query_save(dbasave_fname, querytime, savesql, True, False, False, imported)
        Else
            retval = True
        End If
        If retval Then
            querytime = FileDateTimeS(dbasave_fname)
            query_read_only = False
            retrieved_text = savesql
            If opt.showsaved.value And showmsg Then
                If imported Then
                    MsgBox("Query saved and imported to " & dbasave_fname)
                Else
                    MsgBox("Query saved to " & dbasave_fname)
                End If
            End If
            If showmsg_in_taskbar Then save_msg(dbasave_fname)
            set_caption(True)
        End If

exit_sql_query_save:
        Return retval
Err_qs:
        err_msg_simple("sql_query_save", Err.Description, "")
        GoTo exit_sql_query_save
    End Function

    ''' <summary>
    ''' Lays out the panels and lists only when listboxpos is 1 and the form is not loading. Errors
    ''' resume at the next statement, so one failing assignment does not stop the rest.
    ''' </summary>
    Private Sub resize_ss()
        On Error GoTo resize_ss_err
        If loading_form Then Exit Sub
        If listboxpos <> 1 Then
            Exit Sub
        End If
        pansql.Left = 0 : pancol.Left = 0 : panops.Left = 0 : panvals.Left = 0
        Dim t As Integer
        ' Heights are recalculated only when t is above 5 and differs from lstsql.Height. With
        ' ss.Height 420, the panels get 400, and lstsql and lstop get 385 after the further 15 is
        ' taken off.
        t = ss.Height - 20
        If t > 5 And lstsql.Height <> t Then
            pansql.Height = t
            pancol.Height = t - tsCol.Height
            panops.Height = t
            panvals.Height = t
            t = t - 15
            Dim newy As Integer = t - pictvals.Height - lsttab.Height - 10
            Dim taby As Integer = lsttab.Top + lsttab.Height + 10
            lstsql.Top = 5 : lstsql.Height = t
            pancol.Top = tsCol.Height
            lsttab.Top = 1
            lstcol.Top = lsttab.Top + lsttab.Height + 2
            ' lstcol fills the space between lsttab and pictcols, leaving 15 pixels below it.
            lstcol.Height = t - lstcol.Top - pictcols.Height - 15
            pictcols.Top = lstcol.Top + lstcol.Height + 5
            lstop.Top = 5 : lstop.Height = t
            lstval.Top = 5
            lstval.Height = t - pictvals.Height - 5
            pictvals.Top = lstval.Top + lstval.Height + 3
        End If

        ' With ss.Width 310, the panels get 300 and each list gets 290.
        t = ss.Width - 10
        If t > 0 And t <> lstsql.Width Then
            pansql.Width = t
            pancol.Width = t
            panops.Width = t
            panvals.Width = t
            t = t - 10
            lstsql.Width = t
            lstcol.Width = t
            lsttab.Width = t
            lstop.Width = t
            lstval.Width = t
        End If
        Exit Sub
resize_ss_err:
        Resume Next
    End Sub
    ''' <summary>
    ''' Adds ec.Text and queryname to undo_hist, unless bypass_hist is set or the text matches the
    ''' latest entry apart from trailing spaces. histno cycles through slots 1 to 9: after slot 9 it
    ''' goes back to 1 and overwrites that entry, and slot 0 is never written. curr_change_no keeps
    ''' rising, and max_change_no is set equal to it.
    ''' </summary>
    Private Sub undo_history()
        If bypass_hist Then Exit Sub
        If histno > 0 Then
            If RTrim(ec.Text) = RTrim(undo_hist(histno).txt) Then Exit Sub
        End If
        histno = histno + 1
        If histno >= 10 Then histno = 1
        curr_change_no = curr_change_no + 1
        max_change_no = curr_change_no
        undo_hist(histno).txt = ec.Text
        undo_hist(histno).qname = queryname
        undo_hist(histno).change_no = curr_change_no
        On Error Resume Next
        ' Undo is enabled only once histno is above 1.
        butt_setenabled(ts, "undo", histno > 1)
    End Sub


    Private Sub chkcomma_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkcomma.MouseMove
        Label2.Text = "Add a comma after every column"
    End Sub
    Private Sub chktabid_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chktabid.MouseMove
        Label2.Text = "Add table-id with column name"
    End Sub
    ''' <summary>
    ''' Sets abort and abortddl and calls AbortQuery with comabort.Tag converted to a string.
    ''' </summary>
    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        abort = True
        AbortQuery(db, CStr(comabort.Tag))
        abortddl = True
    End Sub
    ''' <summary>
    ''' lstvaltype "C" marks lstval as holding constants; the value buttons set "V" instead.
    ''' </summary>
    Private Sub comconsts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comconsts.Click
        lstvaltype = "C"
        build_constants_listbox(db, lstval, ctype_Renamed, False)
    End Sub
    Private Sub comconsts_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles comconsts.MouseMove
        If Not dbtrans Then Label2.Text = "Get constants of type " & ctype_Renamed
    End Sub

    ''' <summary>
    ''' Works like comvals_Click but calls get_vals_extended and does not call check_database.
    ''' Afterwards ctype_Renamed is copied to getvals_column_type and decides whether chktdate is
    ''' shown. Exceptions are ignored.
    ''' </summary>
    Private Sub comex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comex.Click
        Dim coln As String
        Try
            If Not check_dbasql_tab() Then Exit Sub
            lstvaltype = "V" ' so that ctrl-A doesn't get ctype
            comvalsclicked = True
            coln = lstcol.Text

            get_vals_extended(db, coln, lstval, statsql, comabort,
                              dbasql_tab.tabname_quoted, My.Forms.dbamdi, Nothing,
                              ctype_Renamed, abortbutton)
            getvals_column_type = ctype_Renamed
            chktdate.Visible = set_chktdate_visible(ctype_Renamed)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comwhere.Click
        show_where_dialog()
    End Sub
    ''' <summary>
    ''' Writes ec.Text to batchfileout, replacing its contents. It then flashes comret, starts
    ''' timlink and disables comret. On error the file handle is closed with errors ignored, in case
    ''' it was opened before the failure.
    ''' </summary>
    Private Sub comret_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comret.Click
        On Error GoTo comret_click_err
        Dim f As Short
        f = FreeFile()
        FileOpen(f, batchfileout, OpenMode.Output)
        PrintLine(f, ec.Text)
        FileClose(f)
        flash_caption(comret)
        timlink.Enabled = True
        comret.Enabled = False
        Exit Sub
comret_click_err:
        err_msg_simple("Error writing to file", Err.Description, "")
        On Error Resume Next
        FileClose(f)
    End Sub
    Private Sub comrunnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrunnew.Click
        RunSQL()
    End Sub

    ''' <summary>
    ''' Does nothing while runningquery is set. Gets the SQL from ec with GetSQLText_Net, passing
    ''' ec's line count, and runs it through do_sql as type "S". If current_xg then has data rows,
    ''' xg_CurrentCellChanged is called for it.
    ''' </summary>
    Private Sub RunSQL()
        Try
            If runningquery Then Exit Sub
            Dim sqltext As String
            Dim lc As Integer = Me.ec.Lines.Length
            sqltext = GetSQLText_Net(Me.ec, lc, get_sql_text_partial, 5, 0)
            do_sql(sqltext, "S", queryname, querytime, False, True, "", Nothing, Nothing, False)


            If Not current_xg Is Nothing Then
                If current_xg.DataRows.Count > 0 Then
                    xg_CurrentCellChanged(current_xg, Nothing)
                End If
            End If

        Catch ex As Exception
            err_msg_simple("dbasql>RunSQL", ex, "")
        End Try
    End Sub

    Private Sub comrunnew_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles comrunnew.MouseMove
        If Not dbtrans Then Label2.Text = "You can also run your SQL by hitting F5"
    End Sub

    ''' <summary>
    ''' Requires both a database and a table. It fills lstval with values of the column named in
    ''' lstcol through get_vals, passing 500, and records the returned column type as comex_Click
    ''' does. Exceptions are ignored.
    ''' </summary>
    Private Sub comvals_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comvals.Click
        Dim coln As String
        Try
            If Not check_database() Then Exit Sub
            If Not check_dbasql_tab() Then Exit Sub  ' check we have a table
            coln = lstcol.Text
            lstvaltype = "V" ' so that ctrl-A doesn't get ctype
            comvalsclicked = True
            get_vals(db, coln, lstval, statsql, comabort, dbasql_tab.tabname_quoted, "", 500, ctype_Renamed, abortbutton, False, "")
            getvals_column_type = ctype_Renamed
            chktdate.Visible = set_chktdate_visible(ctype_Renamed)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only for a database of type "O" whose column type starts with DATE or TIME, and
    ''' sets the chktdate caption to match. For example, "TIMESTAMP(6)" starts with TIME and gives
    ''' "Add TO_TIMESTAMP". Other types return False and leave the caption as it was.
    ''' </summary>
    Public Function set_chktdate_visible(getvals_coltype As String) As Boolean
        If db Is Nothing Then
            Return False
        ElseIf db.aqt_type <> "O" Then
            Return False
        ElseIf strLeft(getvals_coltype, 4) = "DATE" Then
            chktdate.Text = "Add TO_DATE"
            Return True
        ElseIf strLeft(getvals_coltype, 4) = "TIME" Then
            chktdate.Text = "Add TO_TIMESTAMP"
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The hint appears only before the value button has been clicked (comvalsclicked False) and
    ''' outside a transaction; an expression table shows "(expression)" in place of a name.
    ''' </summary>
    Private Sub comvals_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles comvals.MouseMove
        Dim coln As String
        coln = lstcol.Text
        Try
            If dbasql_tab Is Nothing Then Exit Sub
            If Not comvalsclicked Then
                If Not dbtrans Then
                    If dbasql_tab.IsExpression Then
                        Label2.Text = "Get existing values of " & coln & " (in (expression))"
                    Else
                        Label2.Text = "Get existing values of " & coln & " (in " & dbasql_tab.tabname_quoted & ")"
                    End If
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' On every activation it reloads actions, refreshes transaction state, menus, caption and
    ''' layout, rebuilds the history lists, and reloads the database list if dbasql_cmbdbs_changed
    ''' is set. debug_pos records progress for the error message.
    ''' </summary>
    Private Sub dbasql_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        On Error GoTo dbasql_Activate_err
        debug_pos = 0

        load_actions()
        debug_pos = 1
        setmode()

        menresult.Visible = opt.linkdatawindow(db)

        If Not sbutt Is Nothing Then My.Forms.dbamdi.setactive(Me)

        debug_pos = 2
        My.Forms.dbamdi.set_caption(db)
        debug_pos = 3
        dbasql_Resize(Me, New System.EventArgs)

        build_query_hist()
        build_table_hist()
        debug_pos = 4
        If dbasql_cmbdbs_changed = True Then
            load_dbs_list()
        End If

        debug_pos = 5
        ' The file-change check runs once after each set_query. If the query file changed and
        ' reads successfully, it is reopened; querytimemsg then stays True until set_query clears
        ' it.
        If querytimemsg = False Then
            If query_check_changed(queryname, querytime) Then

                query_read(queryname, False, retrieved_text, retrieve_status, True, Nothing)
                If retrieve_status Then
                    open_query(queryname, retrieved_text, False)
                End If
            End If
            querytimemsg = True
        End If

        On Error Resume Next
        ' Focus moves to ec only when more than one second has passed since the last activation,
        ' measured with VB.Timer, which counts seconds since midnight.
        If VB.Timer - lastactivate > 1 Then
            ec.Focus()
        End If
        lastactivate = VB.Timer
        Exit Sub
dbasql_Activate_err:
        err_msg_simple("sql_act " & CStr(debug_pos), Err.Description, "")
    End Sub
End Class
