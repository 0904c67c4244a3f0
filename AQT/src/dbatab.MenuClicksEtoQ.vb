' Menu and helper actions for the database object window: showing an object's contents, exporting
' it, managing favourites, printing grids or the editor, opening saved results and opening other
' dialogs. For a query object, display_table and export_data call get_query_cont_xg, which loads
' the query file into the editor ec, splits it into statements and runs each one through
' do_sql_new. A non-command statement runs only if it starts with select or with, and a tool
' command runs only if isaqtcomm_runable accepts it. The methods share form state such as db,
' Tname, creator, fullname, xgtab_objtype and the status label, and the panel flags (explorer,
' favourites, query, object search) are switched so that turning one on clears the others.
Imports System.Data.OleDb
Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Xceed.Grid.Printing
Imports System
Imports Syncfusion.Windows.Forms.Diagram
Imports Xceed.Chart.Core
Imports Xceed.Chart.Standard
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Edit
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices

Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

    '------------       local variables for object explorer display


    Private Sub display_table(ByVal obtype As String, ByVal fn As String, ByVal c As String, ByVal t As String, ByVal cid As String, ByVal tid As String, ByVal tabtype As String)

        ' Routes by obtype: "query" runs the query file named by tid, "grd" opens the saved
        ' results file named by tid, and anything else shows table contents through
        ' get_tab_cont_xg with the schema and table ids.
        Dim result As String
        Dim tabfullname, semidelim As String
        Dim msgstr As String
        Dim xg As Xceed.Grid.GridControl
        Dim tabtype1 As String
        Dim perm As String
        Dim numrows As Integer
        Dim lblstat As System.Windows.Forms.ToolStripStatusLabel
        Dim ca As System.Windows.Forms.Button
        Dim msgflag As Boolean
        Dim s As String

        Try

            tabfullname = ""
            result = ""

            ' The pause button is visible during the load only when the options allow fetching
            ' more rows, and it is hidden again once the load returns.
            If Not (pausebutton Is Nothing) Then
                pausebutton.Visible = opt.allow_more_rows(db)
            End If

            If (obtype = "query") Then
                semidelim = opt.semidelim(db)
                xg = Nothing
                ' Show mode "S" reuses the previous display mode, whether same screen or different
                ' screen.
                tabtype1 = "S"
                numrows = opt.maxrows(db)
                perm = button_id

                lblstat = ToolStripStatusLabel1

                ca = Nothing
                msgflag = True

                ' xg is passed as Nothing, so the callee chooses the grid. lblstat is passed ByRef
                ' and copied back afterwards, so a replacement label set by the callee reaches the
                ' form.
                result = get_query_cont_xg(xg, db, tabtype1, tid, t, tabfullname, numrows, perm, lblstat, ca, msgflag, _
                   abortbutton, semidelim, "", True, Nothing)
                ToolStripStatusLabel1 = lblstat

            ElseIf (obtype = "grd") Then
                show_saved_results(tid, False, False)
            Else
                xg = Nothing
                tabtype1 = "S"
                perm = ""
                numrows = opt.maxrows(db)

                lblstat = ToolStripStatusLabel1
                result = get_tab_cont_xg(xg, db, tabtype1, 1, fn, c, t, perm, tabfullname, _
                                         numrows, button_id, lblstat, _
                                         ca, cid, tid, abortbutton, pausebutton, tabtype)
                ToolStripStatusLabel1 = lblstat
            End If

            If Not (pausebutton Is Nothing) Then
                pausebutton.Visible = False
            End If

        Catch ex As Exception
            ' The prefix names the routine in the error message text.
            s = "dbatnew > display_table: "
            msgstr = ex.Message
            err_msg_simple(s, msgstr, "")
        End Try

    End Sub

    Private Function get_query_cont_xg(ByRef xg As Xceed.Grid.GridControl, ByRef db As AQTDatabase, ByRef showmode As String, ByRef queryname As String, ByRef queryshortname As String, ByRef result As String, ByRef numrows As Integer, ByVal button_id As String, _
                             ByRef stat As System.Windows.Forms.ToolStripStatusLabel, ByRef ca As System.Windows.Forms.Button, ByRef showmsg As Boolean, _
                             ByVal abortbutton As System.Windows.Forms.ToolStripButton, ByVal delim As String, _
Optional ByRef sql As String = "", _
Optional ByVal runquery As Boolean = True, _
Optional ByRef export_options As ModExport.export_options_type = Nothing) _
As String
        'reads contents of a file and displays in a grid, based on specified show mode
        'uses do_sql
        'the error handling is different from normal because we do not want to display messages while running this function, subsequent functions could however display error messages
        'related to this
        'showmode =S specifies use the previous mode, whether same screen or different screen
        'showmode = Y specifies use the previous mode or A
        'showmod = A specifies same screen
        'showmode = B specifies different screen
        'runquery =True specifies will run the queries in the file, if false not
        'the error message is also copied into the calling variable errmsg

        On Error GoTo errhandler
        ' Returns a caption, "Contents of" or "Sample contents of" plus the short name, which is
        ' replaced by the outcome text in result when execution sets one. If the file cannot be
        ' read, it returns the read error instead. On a runtime error it reports through
        ' errhandler and returns whatever value was set before the error.
        Dim cnt As Integer
        Dim i, j As Integer
        Dim numselrows As Integer
        Dim lineno2 As Integer
        Dim lineno As Integer
        Dim lineno1 As Integer
        Dim query_text As String
        Dim msgtext As String
        Dim msgflag As Boolean
        Dim enddata As Boolean
        Dim sql1 As String
        Dim rows1 As Integer
        Dim col1 As Integer
        Dim tmpresult As String
        Dim qreq As AQTQueryReq
        Dim querytext As Microsoft.VisualBasic.Collection
        Dim issue_run As Boolean
        Dim restricted_query As Boolean
        Dim comm1 As String
        Dim is_comm As Boolean
        Dim go_on As Boolean

        If dbug Then
            mod_trace("get_query_cont", queryname, CStr(numrows), "", "", "", "", "", "")
        End If

        ' abort is cleared so a stop requested in an earlier run does not cancel this one.
        abort = False

        cnt = 0

        ' errmsg is not declared here, so get_query_text reports a read failure through that
        ' shared variable, and a non-empty value ends the call with that text.
        query_text = get_query_text(queryname, errmsg, 0)
        If errmsg <> "" Then
            get_query_cont_xg = errmsg
            Exit Function
        End If

        ' A row limit of exactly 30 counts as a sample request, which changes the caption and
        ' passes msgflag False to do_sql_new. If opt.maxrows(db) is itself 30, display_table also
        ' gets the sample caption.
        If numrows = 30 Then
            get_query_cont_xg = "Sample contents of " & queryshortname
            msgflag = False
        Else
            get_query_cont_xg = "Contents of " & queryshortname
            msgflag = True
        End If

        If Not (xg Is Nothing) Then
            set_font_xg(xg, opt.dbadata_fontsize.value, opt.dbadata_fontsize.value, False, True, 0)
        End If

        ' The text goes into ec because get_next_sql_stmt_Net reads statements from the editor's
        ' lines. The line count becomes both numselrows and lineno2, so the whole text is scanned.
        ec.Text = query_text

        lineno = 1
        enddata = False
        lineno1 = 1
        numselrows = ec.Lines.Length
        lineno2 = numselrows
        j = 1
        i = 0
        rows1 = 0
        col1 = 1
        ' query_text is reused as the statement buffer filled by get_next_sql_stmt_Net.
        query_text = ""
        outseq = 0
        abort = False

        qreq = New AQTQueryReq
        qreq.button_id = button_id

        querytext = New Microsoft.VisualBasic.Collection
        querytext = splitup_line_coll(ec.Text, vbLf, False, False, False, "", False, False, False, False, False)

        ' The loop keeps going after enddata is set until the buffer is empty, so a final
        ' statement without a trailing delimiter is still processed.
        Do While Not (enddata = True And (Len(query_text) = 0))

            sql1 = get_next_sql_stmt_Net(db, "", delim, lineno, True, enddata, ec, numselrows, query_text, rows1, col1, lineno1, j, lineno2, i, is_comm, querytext, Nothing)
            sql1 = Trim(sql1)

            If (Len(sql1) > 0) Then
                restricted_query = False
                issue_run = False

                ' Tool commands run only if isaqtcomm_runable accepts them, and they never set
                ' issue_run, so they never change showmode. Other statements are lowercased after
                ' trimming. For example, "WITH x AS (...) SELECT ..." runs, but "update t ..."
                ' stops the loop with a message, and any statements before it have already
                ' executed.
                If (is_comm) Then
                    If (isaqtcomm_runable(sql1)) Then
                        restricted_query = True
                    End If
                Else
                    comm1 = LCase(sql1)

                    If (comm1.StartsWith("select") Or comm1.StartsWith("with")) Then
                        restricted_query = True
                        issue_run = True
                    End If
                End If

                If (restricted_query) Then

                    'run sql
                    sql = sql1
                    ' The first accepted statement is always copied into the ByRef sql. With
                    ' runquery False, the function returns "" at that point without executing
                    ' anything, which lets a caller obtain the first runnable statement.
                    If Not (runquery) Then
                        get_query_cont_xg = ""
                        Exit Function
                    End If

                    ' qreq carries the query file name and its file time to do_sql_new along with
                    ' button_id.
                    qreq.queryname = queryname
                    qreq.querytime = FileTime(queryname)

                    do_sql_new(db, sql1, numrows, opt.maxcol(db), xg, showmode, go_on, result, cnt, False, _
                        stat, ca, Nothing, False, False, False, False, True, _
                        Nothing, Nothing, False, False, 1, False, 1, False, False, False, False, msgflag, False, False, False, _
                        Nothing, False, False, Nothing, "", Nothing, Nothing, abortbutton, Nothing, qreq, "", export_options)

                    ' When do_sql_new clears go_on for a tool command, the remaining statements
                    ' are skipped. For ordinary SQL statements, go_on does not stop the loop.
                    If (Not go_on And isaqtcomm(sql1)) Then
                        'do not run anything more
                        Exit Do
                    End If
                    ' After a select runs, showmode "Y" becomes "A", so following results go to
                    ' the same screen. For a file with two selects and mode Y, the first runs with
                    ' Y and the second with A. Mode "S" becomes "A" only when mult_same_window2 is
                    ' on and grid format is off.
                    If (issue_run) Then
                        If (showmode = "Y") Then
                            showmode = "A"
                        End If
                        If (showmode = "S" And opt.mult_same_window2.value And Not opt.grid_format(db)) Then
                            showmode = "A"
                        End If
                    End If

                Else
                    ' The text is also stored in the shared errmsg for callers that check it. A
                    ' message box appears only when showmsg is set.
                    result = "SQL not run as contains a non-Select statement"
                    errmsg = result
                    If (showmsg) Then
                        MsgBox(result, MsgBoxStyle.Exclamation)
                    End If
                    Exit Do
                End If
            End If

        Loop

        ' A non-empty outcome from do_sql_new replaces the caption and is shown on the supplied
        ' status label.
        If (result <> "") Then
            get_query_cont_xg = result
            stat.Text = result
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Function

' The error is reported, and its text is written back to Err.Description so it stays available
' after the handler.
errhandler:
        tmpresult = "get_query_cont"
        msgtext = Err.Description
        err_msg_simple(tmpresult, msgtext, "")
        Err.Description = msgtext

        Exit Function

    End Function


    Private Sub ec_copy()

        Dim stext As String

        Try

            ' Only the selected text in the editor is passed to do_copy, not the whole content.
            stext = ec.SelectedText
            do_copy(stext, ToolStripStatusLabel1)

        Catch ex As Exception
            err_msg_simple("dbatnew > ec_copy: ", ex.Message, "")
        End Try

    End Sub
    Private Sub ec_copytofile()
        ec_copy_file(ec, dbamdi.dlgSave)
    End Sub
    Private Sub ec_print()

        ec.PrintPreview()

    End Sub
    Private Sub ec_selectall()

        ec.SelectAll()

    End Sub
    Private Sub ec_wordwrap()

        ' Wrapping is set to the opposite of the menu item's current check state.
        ec.WordWrap = (Not mencmwrap.Checked)

    End Sub

    Private Sub menepass_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menepass.Click
        dbap.ShowDialog()
    End Sub

    Private Sub menexpandr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub menfav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfav.Click

        Try

            ' Toggles the favourites panel. Turning it on clears the explorer, query and object
            ' search flags so that only one panel is flagged, and show_explorer_fav then applies
            ' the flags.
            fav_displayed = Not fav_displayed
            If (fav_displayed) Then
                explorer_displayed = False
                query_displayed = False
                objsearch_displayed = False
            End If
            show_explorer_fav(True)
        Catch ex As Exception
            err_msg_simple("dbatnew > menfav_Click: ", ex.Message, "")
        End Try

    End Sub

    Private Sub menexport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexport.Click

        On Error GoTo errhandler
        Dim initfin_enabled As Boolean
        Dim startrow As Integer
        Dim new_sql As String
        Dim boxtext As String
        Dim boxstyle As Short
        Dim resultstr As String
        Dim msgstr As String

        ' Nothing happens when export is disabled for this database, and a table name must be
        ' selected before export_data is called with the current selection.
        If (opt.DisableExport(db)) Then
            Exit Sub
        End If
        initfin_enabled = False
        startrow = 0
        new_sql = ""
        boxtext = ""
        boxstyle = 0
        resultstr = ""
        msgstr = ""

        If Len(Tname) = 0 Then
            MsgBox("Select a table first")
            Exit Sub
        End If

        export_data(creator, Tname, creator_id, tname_id)
        Exit Sub

errhandler:
        err_msg_simple("export", Err.Description, "")

    End Sub
    Private Sub export_data(ByVal c As String, ByVal t As String, ByVal cid As String, ByVal tid As String)

        ' Queries are exported by running their file through get_query_cont_xg in mode "FP" with
        ' no grid. Tables are exported by running the select that get_colinfo stores in tabinfo.
        ' The saved export options are loaded first, then passed to do_sql_new for tables and to
        ' get_data_file_msg after either path.
        On Error GoTo errhandler
        Dim initfin_enabled As Boolean
        Dim startrow As Integer
        Dim new_sql As String
        Dim tabno As Short
        Dim resultstr As String
        Dim msgstr As String

        ' The export-disabled check is repeated here so it also applies when export_data is
        ' reached by another route than menexport.
        If (opt.DisableExport(db)) Then
            Exit Sub
        End If
        initfin_enabled = False
        startrow = 0
        new_sql = ""
        tabno = 0
        resultstr = ""
        msgstr = ""
        Dim s As String
        Dim new_export_options As export_options_type

        s = opt.semidelim(db)
        new_smode = ""

        If (dbug) Then
            mod_trace("menexport", c, t, "", "", "", "", "", "")
        End If

        new_export_options = New export_options_type(False)
        new_export_options.GetSavedOptions(False)

        If (xgtab_objtype = "query") Then

            resultstr = get_query_cont_xg(Nothing, db, "FP", tid, t, msgstr, opt.maxrows(db), button_id, ToolStripStatusLabel1, Nothing, True, _
            abortbutton, s, "", True, Nothing)

        Else

            ' get_colinfo returns an index into tabinfo, and the sql of that entry is the
            ' statement that gets exported.
            tabno = get_colinfo(db, "", c, t, "", cid, tid, ToolStripStatusLabel1, Nothing, False, _
                                  False, False, "", abortbutton, False, "T", True, "", False)

            new_sql = tabinfo(tabno).sql
            ' The output sequence counter restarts at 0 before the run, as in get_query_cont_xg.
            outseq = 0

            do_sql_new(db, new_sql, opt.maxrows(db), opt.maxcol(db), Nothing, "FP", initfin_enabled, resultstr, startrow, _
                       False, ToolStripStatusLabel1, Nothing, Nothing, _
                       False, False, True, False, True, _
                       Nothing, Nothing, False, False, 1, False, 1, False, _
                       False, False, False, True, False, False, False, Nothing, False, _
                       False, Nothing, "", Nothing, Nothing, abortbutton, Nothing, _
                       Nothing, "", new_export_options)

        End If
        get_data_file_msg(new_export_options)
        ' A non-empty result from either path is shown on the form's status label.
        If (resultstr <> "") Then
            ToolStripStatusLabel1.Text = resultstr
        End If
        Exit Sub

errhandler:
        err_msg_simple("export", Err.Description, "")

    End Sub

    Private Sub menfavadd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfavadd.Click

        Try

            ' The dialog is filled from the current selection before it opens.
            dbafavadd.db = db
            dbafavadd.objname = fullname
            dbafavadd.creator_id = creator_id
            dbafavadd.tname_id = tname_id
            dbafavadd.tname_id2 = tname_id2
            dbafavadd.dbname = switchdb
            dbafavadd.objtype = xgtab_objtype
            dbafavadd.cannot_change_query = False
            dbafavadd.AddSchema = False

            ' For middle grid display type 2, the favourite is stored under tname_id instead of
            ' the full object name.
            If (middle_grid_display_type = 2) Then
                dbafavadd.objname = tname_id
            Else
            End If

            dbafavadd.ShowDialog()

            ' The favourites tree is rebuilt after the dialog closes so that a newly added entry
            ' shows when the panel is open.
            If (fav_displayed) Then
                show_fav_tree()
            End If

        Catch ex As Exception
            err_msg_simple("dbatnew > menfavadd_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub menfavd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfavd.Click

        Dim objtype As String
        Dim node_sel As System.Windows.Forms.TreeNode
        Dim fav_short_name As String


        Try

            ' Both a selected favourites node and a non-empty fullname are required. The node's
            ' Name holds the favourite short name that identifies the entry to delete.
            If (tvfav.SelectedNode Is Nothing Or fullname = "") Then
                MsgBox("Select an item first")
                Exit Sub
            End If

            objtype = "obj"
            node_sel = tvfav.SelectedNode
            fav_short_name = node_sel.Name

            favourites_delete_entry(db.fav_fname, objtype, fav_short_name, fullname, xgtab_objtype)

            node_sel.Name = fav_short_name

            ' With display type 1, the middle grid is reloaded with the node's objects, using "%"
            ' as the name pattern so every object in the node is listed.
            If (middle_grid_display_type = 1) Then
                favourites_show_objects_in_node_xg(db, tvfav.SelectedNode.Name, xgtab, "%", switchdb)
            End If

        Catch ex As Exception
            err_msg_simple("dbatnew > menfavd_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub menfavmult_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfavmult.Click

        Try

            dbafavmult.db = db
            dbafavmult.f = Me
            dbafavmult.creator = creator
            dbafavmult.creator_id = creator_id
            dbafavmult.dbname = switchdb
            ' The dialog is told whether the middle grid shows schema-qualified names, either from
            ' object search or from a grid that carries a schema name.
            If (objsearch_displayed Or middle_grid_has_schema_name) Then
                dbafavmult.DisplayingObjSearch = True
            Else
                dbafavmult.DisplayingObjSearch = False
            End If
            dbafavmult.ShowDialog()

        Catch ex As Exception
            err_msg_simple("dbatnew > menfavmult_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub menfavp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfavp.Click

        Try

            dbafavorg.db = db
            dbafavorg.dbname = switchdb
            dbafavorg.ShowDialog()

        Catch ex As Exception
            err_msg_simple("dbatnew > menfavp_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub mengensource_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mengensource.Click

        Try

            dbasource.f = Me
            dbasource.db = db
            dbasource.Show()

        Catch ex As Exception
            err_msg_simple("dbatnew > mengensource_Click: ", ex.Message, "")
        End Try

    End Sub

    Private Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        show_help(5)
    End Sub

    Private Sub menhome2_Click()
        go_home("B")
    End Sub

    Private Sub menload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menload.Click

        Try

            load_data(xgtab_objtype, creator, Tname)

        Catch ex As Exception
            err_msg_simple("dbatnew > menload_Click: ", ex.Message, "")
        End Try

    End Sub
    Private Sub load_data(ByVal obtype As String, ByVal c As String, ByVal t As String)

        Try

            ' For any regtype other than "X", the registration dialog appears only while
            ' msgflag(4) is set. Clearing the flag stops it from appearing again here or in
            ' menmon_Click until something sets it again.
            If (regtype <> "X" And msgflag(4)) Then
                msgflag(4) = False
                dbaregx.ShowDialog()
            End If

            ' For table types, the load dialog is prefilled with the schema and table. For other
            ' object types it opens without them.
            If (is_tabletype(obtype)) Then
                dbaload.setvars(db, c, t, False)
            Else
                dbaload.setvars(db, "", "", False)
            End If

            dbaload.Show()
            ActivateWindow(dbaload)

        Catch ex As Exception
            err_msg_simple("dbatnew > load_data: ", ex.Message, "")
        End Try

    End Sub

    Private Sub menmon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menmon.Click

        Try

            If (regtype <> "X" And msgflag(4)) Then
                msgflag(4) = False
                dbaregx.ShowDialog()
            End If
            ' Each click creates a new monitor window as an MDI child. db and dbg are assigned
            ' before setvars is called.
            Dim monobj As New admmon
            monobj.db = db
            monobj.dbg = db_group
            monobj.setvars()
            monobj.MdiParent = dbamdi
            monobj.Show()

            monobj.Activate()

        Catch ex As Exception
            err_msg_simple("dbatnew > menmon_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub menopenres_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopenres.Click
        On Error GoTo errhandler

        Dim filenamestring As String
        Dim filetypes As String
        Dim filterind As Short
        Dim dlgtitle As String

        ' The default file is aqt.grd in the query directory. Filter index 2 selects the second
        ' filter pair, the .grd filter, and an empty name means the dialog was cancelled.
        filenamestring = opt.querydir.value & "\aqt.grd"
        filetypes = "All Files (*.*)|*.*|AQT Saved Results (*.grd)|*.grd"
        filterind = 2
        dlgtitle = "Open saved results"
        filenamestring = get_open_file_name(filenamestring, filetypes, filterind, dlgtitle, dbamdi.dlgOpen, "")

        If (filenamestring = "") Then
            Exit Sub
        End If

        show_saved_results(filenamestring, False, False)

        Exit Sub

errhandler:
        err_msg_simple("menopenres", Err.Description, "")

    End Sub

    Private Sub menopt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Try

            ' The options dialog opens on its "gen" tab. Afterwards set_mon_visible reapplies the
            ' monitor visibility in case the options changed it.
            opt_flag = "N"
            dbaoptions.start_tab = "gen"
            dbaoptions.db = db
            dbaoptions.ShowDialog()

            set_mon_visible()

        Catch ex As Exception
            err_msg_simple("dbatnew > menopt_Click: ", ex.Message, "")

        End Try

    End Sub

    Private Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click

        On Error Resume Next
        Me.Close()

    End Sub

    Private Sub menprint_Click(ByVal eventSender As Object)

        On Error Resume Next

        ' Prints the results grid (or editor) when xgdata was the last grid clicked, and the
        ' object grid otherwise. Errors are ignored.
        If (gridclicked = "xgdata") Then
            menprintr_Click(eventSender, New System.EventArgs)
        Else
            menprintm_Click(eventSender, New System.EventArgs)
        End If

    End Sub
    Private Sub menprintl_Click()

    End Sub

    Private Sub menpk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menpk.Click
        ' The current table name and database are handed to the primary key dialog before it
        ' opens.
        dbapkuser.Tname = Tname
        dbapkuser.db = db
        dbapkuser.ShowDialog()

    End Sub

    Private Sub menprintm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menprintm.Click
        ' A header row carrying the label text is added only for printing and is removed
        ' afterwards, so the displayed grid is left unchanged.
        grid_add_headerrow(xgtab, lblobj.Text)
        Grid_Print(xgtab)
        grid_remove_headerrow(xgtab)
    End Sub

    Private Sub menprintr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menprintr.Click
        ' When the editor is showing, its text is sent to print preview instead of printing the
        ' results grid.
        If (ec.Visible) Then
            Call ec_print()
        Else
            grid_add_headerrow(xgdata, lbldet.Text)
            Grid_Print(xgdata)
            grid_remove_headerrow(xgdata)
        End If

    End Sub

    Private Sub menquery_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menquery.Click

        Try
            ' The query tree cannot be shown when the query directory is a Document Locator
            ' directory.
            If (IsDLFile(opt.querydir.value)) Then
                MsgBox("This display is not available when the Query directory is a Document Locator directory")
                Exit Sub
            End If

            ' The query panel toggles the same way as favourites, and tvquery's visibility follows
            ' the new flag directly.
            query_displayed = Not query_displayed
            If (query_displayed) Then
                explorer_displayed = False
                fav_displayed = False
                objsearch_displayed = False
            End If
            show_explorer_fav(True)

            tvquery.Visible = query_displayed

        Catch ex As Exception
            err_msg_simple("menquery", ex.Message, "")

        End Try

    End Sub

End Class
