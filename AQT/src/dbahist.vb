' Shows a SQL history file in a read-only grid with one row per executed statement, and lets the
' user filter, search, copy, trim and save those entries, or send one to a SQL window. On load and
' on File > Open, history_read_xg parses the file into the grid, sorts it by the seq column and
' selects the last row. Each change of current row runs get_entry_xg, which copies the row into
' the shared SQLHist entry through Set_SQLHist_xg and fills the SQL and result boxes.
' FilterEntries and write_history both depend on the fixed column positions laid out by
' setup_grid. setform must be called with the calling SQL window before RetriveSQL can return a
' statement to it.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Windows.Forms
Imports Xceed.Grid

Partial Friend Class dbahist
    Inherits System.Windows.Forms.Form


    'the sql window that called this one
    Private dbasql_called As dbasql

    'name of query being run if history 4 output
    'used by runfrom (for later comparison)
    Private queryname As String
    ''' <summary>
    ''' Set together with queryname from the selected entry in get_entry_xg, and passed on to
    ''' setvars when the SQL is sent to a window.
    ''' </summary>
    Private querytime As String

    'find details
    Private fstring As String
    ''' <summary>
    ''' 1-based position, in the grid's sorted order, of the last Find hit; 0 means the next Find
    ''' Next starts from the first row.
    ''' </summary>
    Private fstart As Integer

    'current entry
    Private SQLHist As New SQL_History

    'grid selection
    Private gridsel As GridSelection

    'history filename
    Private history_file As String

    'whether to remind user to save
    Private savemsg As Boolean
    'if col order has changed
    Private have_moved_cols As Boolean

    'the current history text to be copied
    Private histsql As String


    'current control with focus
    Private control_with_focus As String = ""

    'database list
    Private dbcoll As Collection

    'when reloading grid
    Private loading_grid As Boolean

    ''' <summary>
    ''' Builds the fourteen columns, in order 0 time, 1 database, 2 SQL text, 3 elapsed, 4 saved, 5
    ''' result, 6 query, 7 expl, 8 querytime, 9 fulltime, 10 seq, 11 key, 12 Run From, 13 date. Most
    ''' of the form reads cells by these fixed indexes, so inserting or reordering a name here
    ''' shifts them and breaks reading, filtering and writing.
    ''' </summary>
    Private Sub setup_grid()

        Try

            'put in tags
            grid_setup_xg(xgHist, True, True, "simple")
            ' The comma lists run in parallel per column: titles, widths, then type codes and
            ' visibility flags. Titles must stay in step with the Cells(n) indexes used in
            ' history_read_xg and Set_SQLHist_xg.
            grid_setcols_xg(xgHist, "Time,Database,SQL Text,Elapsed,Saved,Result,query,expl,querytime,fulltime,seq,key,Run From,Date", "70,100,300,70,70,150,70,70,70,70,70,70,100,100", False, "s,s,s,n,s,s,s,s,s,s,i,s,s", "t,t,t,t,t,t,f,f,f,f,f,f,t", "", True, "", False, "")

            'settings
            With xgHist
                ' Cell values are set only by history_read_xg; the user can select rows but not
                ' edit them.
                .ReadOnly = True
                .SingleClickEdit = False
            End With

            'columns
            ColumnManagerRow1.AllowColumnReorder = True
            ' A mouse-down on any column header resets the multi-row selection kept by gridsel
            ' (see cmr_MouseDown).
            For Each cl As Cell In grid_get_column_manager_row(xgHist).Cells
                AddHandler cl.MouseDown, AddressOf cmr_MouseDown
            Next

        Catch ex As Exception
            err_msg_simple("dbahist > setup_grid: ", ex.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' Records the SQL window that opened this form; until it is set, RetriveSQL returns without
    ''' doing anything.
    ''' </summary>
    Public Sub setform(ByVal f As dbasql)
        dbasql_called = f
    End Sub


    ''' <summary>
    ''' Shows or hides rows by their Run From value alone. A row with an empty source always stays
    ''' visible, and any other row is shown only when its source matches a checked menrfrom item, so
    ''' a source outside the six names is hidden. FilterEntries applies its own source test
    ''' alongside the database and text filters.
    ''' </summary>
    Private Sub apply_filter_unused()

        On Error GoTo cleanup

        Dim rfrom As String

        Dim runfrom_index As Integer = 0
        Dim r As DataRow
        Dim visiblecol As Column

        ' Finds the column by title rather than by index; if no title matches, column 0 is used.
        For Each visiblecol In xgHist.Columns
            If visiblecol.Title = "Run From" Then
                runfrom_index = visiblecol.Index
                Exit For
            End If
        Next
        Dim showrow As Boolean

        ' The grid is hidden while rows change; the error handler makes it visible again if the
        ' loop fails.
        xgHist.Visible = False

        For Each r In xgHist.DataRows
            rfrom = CStr(r.Cells(runfrom_index).Value)
            showrow = False
            If rfrom = "" Then showrow = True
            If menrfrom(0).Checked And rfrom = "SQL" Then showrow = True
            If menrfrom(1).Checked And rfrom = "Query Builder" Then showrow = True
            If menrfrom(2).Checked And rfrom = "Inline Edit" Then showrow = True
            If menrfrom(3).Checked And rfrom = "Row Update" Then showrow = True
            If menrfrom(4).Checked And rfrom = "Script" Then showrow = True
            If menrfrom(5).Checked And rfrom = "Search Table" Then showrow = True
            r.Visible = showrow
        Next

        xgHist.Visible = True
        Exit Sub

cleanup:
        xgHist.Visible = True

    End Sub

    Private Sub set_caption()

        Me.Text = "SQL History (" & history_file & ")"

    End Sub
    ''' <summary>
    ''' Copies one grid row into the form-level SQLHist entry, which is shared scratch state: after
    ''' any call, write_history, RetrieveHistory and the button handlers see whichever row was
    ''' loaded last. Any error jumps to the message at cleanup, leaving fields already set from this
    ''' row and the rest from the previous one.
    ''' </summary>
    Private Sub Set_SQLHist_xg(ByRef r As DataRow)

        'sets vars from the grid row if found

        On Error GoTo cleanup

        If xgHist.Columns.Count = 0 Then Exit Sub
        If r Is Nothing Then Exit Sub

        Dim i As Integer = xgHist.Columns.IndexOf("SQL Text")

        ' Guards against a row shorter than the SQL Text index, e.g. before the columns have been
        ' set up.
        If i < 0 Or i >= r.Cells.Count Then Exit Sub
        If r.Cells(xgHist.Columns.IndexOf("SQL Text")).Value Is Nothing Then Exit Sub
        SQLHist.sqltext = r.Cells(xgHist.Columns.IndexOf("SQL Text")).Value.ToString

        ' With nine or fewer cells only sqltext is refreshed; every other field keeps the value
        ' from the previous row.
        If r.Cells.Count <= 9 Then Exit Sub
        ' Cell 9 holds the raw timestamp text from the file; if it does not parse as a date, the
        ' entry time falls back to Now.
        Dim fulltime As String = r.Cells(9).Value.ToString
        If IsDate(fulltime) Then
            SQLHist.time = CDate(fulltime)
        Else
            SQLHist.time = Now
        End If

        ' Result and elapsed default to empty and 0 when the cell holds Nothing; history_read_xg
        ' stores Nothing for a non-numeric elapsed. savedas comes from the Tag of cell 4, because
        ' a save marker blanks that cell's Value and keeps the title in its Tag.
        If r.Cells(5).Value Is Nothing Then ' results
            SQLHist.result = ""
        Else
            SQLHist.result = r.Cells(5).Value.ToString
        End If

        ' elapsed
        If r.Cells(3).Value Is Nothing Then
            SQLHist.elapsed = CStr(0)
        Else
            SQLHist.elapsed = r.Cells(3).Value.ToString
        End If

        'saved

        SQLHist.savedas = CStr(r.Cells(4).Tag)

        'query
        SQLHist.query = r.Cells(6).Value.ToString

        'new : save query time
        SQLHist.querytime = r.Cells(8).Value.ToString

        'dbs
        SQLHist.dbs = r.Cells(1).Value.ToString

        'explain
        SQLHist.expl = r.Cells(7).Value.ToString

        'runfrom
        SQLHist.runfrom = r.Cells(12).Value.ToString

        'key
        SQLHist.key = r.Cells(11).Value.ToString

        Exit Sub

cleanup:

        err_msg_simple("set_sqlhist", Err.Description, "")

    End Sub
    ''' <summary>
    ''' Overwrites fname, as Unicode text, with the last numentries rows. Rows are taken in DataRows
    ''' order (the file order), not display order. Each row is loaded into SQLHist and written as
    ''' its To_String line. When the entry has saved results, a save line follows straight after it,
    ''' so history_read_xg finds the row already present when it meets the marker on reload.
    ''' </summary>
    Private Sub write_history(ByRef fname As String, ByRef numentries As Integer)

        On Error GoTo cleanup

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim i As Integer, j As Integer
        Dim sline As String
        Dim hstr As String
        ' numwanted only caps the count shown in the closing message; the loop bounds come from j
        ' below.
        Dim numwanted As Integer = numentries
        'check not exceeding no of entries
        If numentries > xgHist.DataRows.Count Then numwanted = xgHist.DataRows.Count

        sline = Space(10 * 100)

        Dim InterfaceVersionJ As Integer = 1
        Dim OutFile As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(fname, False, System.Text.Encoding.Unicode)

        ' Counts back from the end. With 250 rows and numentries 100, j = 151 and rows 151 to 250
        ' (indexes 150 to 249) are written. numentries 0 gives j = 251, so nothing is written and
        ' the file is left empty. A numentries above the row count is clamped to start at 1.
        j = xgHist.DataRows.Count - numentries + 1
        If j < 1 Then j = 1
        For i = j To xgHist.DataRows.Count
            Set_SQLHist_xg(xgHist.DataRows(i - 1))
            ' The line format comes from SQL_History.To_String, given the hist_sql_length option.
            hstr = SQLHist.To_String(opt.hist_sql_length.value)
            OutFile.WriteLine(hstr)
            If SQLHist.savedas <> "" Then
                hstr = history_savedas_tostring(SQLHist.key, SQLHist.savedas)
                OutFile.WriteLine(hstr)
            End If
        Next

        sline = Trim(sline)
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default ' set pointer from hourglass

        OutFile.Close()

        MsgBox(numwanted & " entries written to " & fname, MsgBoxStyle.Information)

        ' When the grid holds no rows, the detail boxes are cleared as well.
        If xgHist.DataRows.Count < 1 Then
            txtresult.Text = ""
            txtsql.Text = ""
        End If

        Exit Sub

cleanup:

        err_msg_simple("write_history", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Hands histsql, the SQL of the entry last shown by get_entry_xg, to do_copy along with the
    ''' status label.
    ''' </summary>
    Private Sub comcopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcopy.Click
        Call do_copy(histsql, ToolStripStatusLabel1)
    End Sub

    ''' <summary>
    ''' Opens a fresh SQL window from dbamdi.getsqlform, loads the current entry's SQL into it, then
    ''' closes the history form. The database is looked up by the stored name; if the lookup returns
    ''' Nothing, the user is warned and Nothing is passed as the database.
    ''' </summary>
    Private Sub comnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comnew.Click

        On Error GoTo cleanup

        'creates a new window from SQL entry

        ' check we have a sql
        If Len(histsql) = 0 Then Exit Sub

        ' get form to load it in
        Dim fnew As dbasql
        fnew = dbamdi.getsqlform(True, True)

        Dim s As String
        Dim dbs As AQTDatabase
        If Not fnew Is Nothing Then

            ' Reloads SQLHist from the current row so that dbs belongs to the same entry whose
            ' text is in histsql.
            Set_SQLHist_xg(xgHist.CurrentRow)

            s = SQLHist.dbs
            dbs = Databases.GetDBWithName(s)
            If dbs Is Nothing Then
                MsgBox("Note: cannot set database to " & s & " as you are not connected to this database", MsgBoxStyle.OkOnly)
            End If

            fnew.setvars(histsql, dbs, "", "", "", queryname, querytime, False, True, True, 0, False, opt.sql_parse_on_open_query(dbs))

            'select 1st tab
            If fnew.lsttab.Items.Count > 0 Then fnew.lsttab.SelectedIndex = 0

            Me.Close()

        End If

        Exit Sub

cleanup:

        err_msg_simple("hist_new", Err.Description, "")

    End Sub

    Private Sub comret_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comret.Click
        Call RetriveSQL()
    End Sub

    ''' <summary>
    ''' Sends the current entry's SQL, query name and query time into the calling SQL window,
    ''' keeping that window's own database, then closes this form. It stops early when no entry is
    ''' shown, when setform was never called, or when the calling window's check_file_save returns
    ''' True.
    ''' </summary>
    Private Sub RetriveSQL()

        'call called sql window back
        'needs setting in sql

        Try


            If Len(histsql) = 0 Then Exit Sub

            If dbasql_called Is Nothing Then Exit Sub

            If dbasql_called.check_file_save Then Exit Sub

            dbasql_called.setvars(histsql, dbasql_called.db, "", "", "", queryname, querytime, False, False, True, 0, False, opt.sql_parse_on_open_query(dbasql_called.db))


            ' Within this form, dbahist_return is cleared on load and set to True only here, once
            ' SQL has been sent back.
            dbahist_return = True
            Me.Close()

        Catch ex As Exception

            err_msg_simple("dbahist > comret_Click: ", ex.Message, "")

        End Try

    End Sub

    ''' <summary>
    ''' Opens the saved results named in SQLHist.savedas and closes the form; with no saved results
    ''' it does nothing. It relies on SQLHist holding the current row, which get_entry_xg reloads on
    ''' every row change.
    ''' </summary>
    Private Sub RetrieveHistory()

        If SQLHist.savedas <> "" Then

            show_saved_results(SQLHist.savedas, False, False)

            Me.Close()
        End If

    End Sub
    Private Sub comx_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comx.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Column order is saved only when have_moved_cols was set by a change to the sorted columns.
    ''' </summary>
    Private Sub dbahist_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If have_moved_cols Then history_save_column_order(xgHist)

    End Sub

    ''' <summary>
    ''' Order matters here. The columns must exist (setup_grid) before the saved column order is
    ''' applied and before history_read_xg fills rows by index. The Run From flags are applied after
    ''' the read, so FilterEntries has rows to act on.
    ''' </summary>
    Private Sub dbahist_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo cleanup


        initialise_form(Me, False)

        window_setpos_simple(Me, 3, 28, "History", True, False, 0, 0, 0, 0, False)

        Dim s As String, s1 As String, s2 As String
        ' The setting holds the SplitContainer2 and SplitContainer1 distances as written by
        ' dbahist_FormClosed. A non-numeric part makes CInt fail and jumps to cleanup, skipping
        ' the rest of the load.
        s = Get_Setting("Screen Positions V9", "HistoryDiv", "", False, False)
        If s <> "" Then
            s1 = ""
            s2 = ""
            split_two(s, ",", s1, s2, True)
            SplitContainer2.SplitterDistance = CInt(s1)
            SplitContainer1.SplitterDistance = CInt(s2)
        End If

        histsql = ""

        ' Always starts on history_filename_new; File > Open can switch to another file
        ' afterwards.
        history_file = history_filename_new
        set_caption()
        savemsg = False

        If dbug Then mod_trace("hist_load1", "", "", "", "", "", "", "", "")

        xgHist.Columns.Clear()
        xgHist.DataRows.Clear()
        setup_grid()
        history_set_column_order(xgHist)


        'text
        txtfilter.Text = "Filter entries"

        dbahist_return = False

        If dbug Then mod_trace("hist_load2", "", "", "", "", "", "", "", "")

        'Set up menus
        init_menubar(MainMenu1)

        'add images
        set_menu_image(menopen, "open")
        set_menu_image(mensave, "save")
        set_menu_image(menprintscreen, "print")
        set_menu_image(menfind, "find")
        set_menu_image(menhelp, "help")

        If dbug Then mod_trace("hist_load3", "", "", "", "", "", "", "", "")

        ' read history
        If SQLHistory Is Nothing Then SQLHistory = New SQL_History
        history_read_xg(history_file, xgHist, ToolStripStatusLabel1)

        If dbug Then mod_trace("hist_load4", "", "", "", "", "", "", "", "")

        'set menus
        Dim i As Short
        ' hist_show_sql holds one '1' or '0' per Run From item, in menu order, and an empty value
        ' is treated as all shown. For example '101111' unchecks item 1 (Query Builder). Filtering
        ' is only run when some flag is 0.
        If hist_show_sql = "" Then hist_show_sql = "111111"
        For i = 0 To 5 : menrfrom(i).Checked = (Mid(hist_show_sql, i + 1, 1) = "1") : Next
        If hist_show_sql <> "111111" Then FilterEntries()

        ' The New Window button stays enabled only when regtype is R or X.
        If regtype <> "R" And regtype <> "X" Then comnew.Enabled = False


        'grid selection
        getsavedquery = ""

        ' gridsel keeps the multi-row selection used by select-all, copy and header clicks.
        ' xgHist_CurrentCellChanged ignores events until it exists.
        gridsel = New GridSelection(False)

        gridsel.SetGrid(xgHist)
        gridsel.StartSel()

        Exit Sub

cleanup:

        err_msg_simple("hist_load", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Shows one row in the detail panes. It loads the row into SQLHist and copies its SQL into
    ''' histsql for the copy, new-window and return actions. It then fills the SQL box, result box
    ''' and status line. It does nothing while loading_grid is set, so rows added during
    ''' history_read_xg do not each reload SQLHist.
    ''' </summary>
    Private Sub get_entry_xg(ByVal r As DataRow)

        On Error GoTo cleanup

        If loading_grid Then Exit Sub

        Set_SQLHist_xg(r)

        histsql = SQLHist.sqltext

        'put in cr/lf if no cr/lf in sqltext
        If InStr(histsql, vbCrLf) = 0 Then
            txtsql.Text = Replace(SQLHist.sqltext, vbLf, vbCrLf)
        Else
            txtsql.Text = SQLHist.sqltext
        End If

        txtresult.Text = SQLHist.result
        queryname = SQLHist.query
        querytime = SQLHist.querytime
        ' The status line gives the entry's time, its database, and, where present, the short
        ' query name and the saved-results title.
        ToolStripStatusLabel1.Text = "Query run on " & SQLHist.time.ToString("HH:mm (dd MMM)") & " against database " & SQLHist.dbs
        If SQLHist.query <> "" Then ToolStripStatusLabel1.Text = ToolStripStatusLabel1.Text & ". Query: " & get_short_queryname(SQLHist.query)
        If SQLHist.savedas <> "" Then ToolStripStatusLabel1.Text = ToolStripStatusLabel1.Text & ".  (Note: query results saved to " & SQLHist.savedas & ")"

        Exit Sub

cleanup:
        err_msg_simple("get_entry_xg", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Window position and splitter distances are saved only when the form is taller than 100
    ''' pixels. The splitters are written as SplitContainer2 then SplitContainer1, the order
    ''' dbahist_Load reads back.
    ''' </summary>
    Private Sub dbahist_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            Dim s As String

            If Me.Height > 100 Then

                window_savepos_simple(Me, 3, 28, False, 0, 0)

                s = txtsql.Height & "," & txtresult.Height
                s = Me.SplitContainer2.SplitterDistance & "," & Me.SplitContainer1.SplitterDistance

                Save_Setting("Screen Positions V9", "HistoryDiv", s, False, False, False)

            End If

        Catch ex As Exception

            err_msg_simple("dbahist > FormClosed: ", ex.Message, "")

        End Try

    End Sub

    Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Removes the current row from the grid only. The file changes only when File &gt; Save writes
    ''' it, so mensav is enabled here. The save reminder appears once per form instance.
    ''' </summary>
    Sub mendel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendel.Click

        On Error Resume Next
        'deletes current entry

        If xgHist.CurrentRow Is Nothing Then Exit Sub

        Dim R As DataRow
        R = xgHist.CurrentRow
        xgHist.DataRows.Remove(R)

        'prompt to save
        If Not savemsg Then
            MsgBox("Note: to save your changes, hit File > Save")
            savemsg = True
        End If

        mensav.Enabled = True


    End Sub

    ''' <summary>
    ''' Asks for search text and runs the first search from the top; an empty answer disables Find
    ''' Next. The text is upper-cased, though menrfind compares case-insensitively anyway.
    ''' </summary>
    Sub menfind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menfind.Click

        Try

            ' Set up for a new search.
            fstring = UCase(InputBox("Enter text to find."))

            If Len(fstring) > 0 Then
                ' Start search at beginning of text.
                fstart = 0
                menrfind.Enabled = True
                menrfind_Click(menrfind, New System.EventArgs())
            Else
                menrfind.Enabled = False
            End If

        Catch ex As Exception
            err_msg_simple("dbahist > menfind_Click: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the options dialog on its hist tab with no database, setting opt_flag to N first.
    ''' </summary>
    Sub menoptoins_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menoptoins.Click

        Try
            'show my options menu

            opt_flag = "N"
            dbaoptions.start_tab = "hist"

            dbaoptions.db = Nothing
            dbaoptions.ShowDialog()
        Catch ex As Exception
            err_msg_simple("dbahist > menoptoins_Click: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Serves all six Run From items and reads the clicked item's position from its Tag. It toggles
    ''' that item, rebuilds hist_show_sql from all six check states and refilters. With only item 2
    ''' (Inline Edit) unchecked, the string becomes '110111'.
    ''' </summary>
    Sub menrfrom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menrfrom_4.Click, _menrfrom_3.Click, _menrfrom_2.Click, _menrfrom_1.Click, _menrfrom_0.Click, _menrfrom_5.Click

        On Error GoTo cleanup

        'get which menu option
        Dim index As Short = Val(eventSender.tag)

        'toggle menu value
        menrfrom(index).Checked = Not menrfrom(index).Checked
        hist_show_sql = ""
        Dim i As Integer
        For i = 0 To 5 : hist_show_sql = hist_show_sql & IIf(menrfrom(i).Checked, 1, 0) : Next

        FilterEntries()

        Exit Sub

cleanup:
        err_msg_simple("hist_menfrom", Err.Description, "")

    End Sub

    Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
        Call show_help(66)
    End Sub

    ''' <summary>
    ''' Picks a history file, first fetching it through DLGetFileFromRepository when IsDLFile says
    ''' so, then rebuilds the grid from it. mensav is disabled because the grid now matches the
    ''' file. Errors jump to an empty cleanup, so they end the open without a message.
    ''' </summary>
    Sub menopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopen.Click

        Dim result As String

        On Error GoTo cleanup

        result = get_open_file_name(history_filename_new, "Text Files (*.txt)|*.txt|All Files (*.*)|*.*", 1, "Select History File", Nothing, "")

        If result = "" Then Exit Sub

        If IsDLFile(result) Then
            result = DLGetFileFromRepository(result, errmsg, False)
            If errmsg <> "" Then
                MsgBox(errmsg)
                Exit Sub
            End If
        End If

        history_file = result
        set_caption()

        'do as isn't save..
        setup_grid()
        ' As in dbahist_Load, the saved column order is applied to the rebuilt columns before any
        ' rows are read.
        history_set_column_order(xgHist)
        history_read_xg(history_file, xgHist, ToolStripStatusLabel1)
        mensav.Enabled = False

        If xgHist.DataRows.Count < 1 Then
            txtresult.Text = ""
            txtsql.Text = ""
            histsql = ""
        End If

        Exit Sub

cleanup:

    End Sub
    ''' <summary>
    ''' Reads the history file into rows of xg. Lines starting with an apostrophe, and blank lines,
    ''' are skipped. Each other line is split on Chr(3) into field(1) to field(11) and is either a
    ''' save marker or an SQL entry. Entries get a running number in cell 10 and in the row Tag, so
    ''' sorting on cell 10 restores file order. loading_grid stays set for the whole read and is
    ''' cleared on both the normal and the error path.
    ''' </summary>
    Private Sub history_read_xg(ByRef fname As String, ByRef xg As Xceed.Grid.GridControl, ByRef stat As System.Windows.Forms.ToolStripStatusLabel)

        'load up history from fname

        Dim i As Integer, SQLlen As Integer
        Dim SQLtext As String
        Dim dt As Date
        Dim init_date As Date
        Dim NoOfEntries As Integer
        Dim filetype As String
        Dim s As String
        Dim numfields As Integer
        Dim sdate As String, stime As String
        Dim field(11) As String
        Dim dbname As String

        Try
            loading_grid = True

            'create collection for adding dbs
            If dbcoll Is Nothing Then dbcoll = New Collection
            dbcoll.Clear()

            xg.DataRows.Clear()

            i = 0
            init_date = Date.FromOADate(1.0# - 1.0#)
            NoOfEntries = 0
            filetype = ""
            init_array(field)

            If dbug Then mod_trace("hist_read_start", fname, "", "", "", "", "", "", "")
            Dim lines As Collection = read_file_lines(fname)
            i = 0

            xg.Visible = False

            For Each s In lines
                If Mid$(s, 1, 1) = "'" Then
                    'do nothing  - a comment
                ElseIf Trim(s) = "" Then
                    'nothing
                Else
                    'split up line, incl last char, don't strip "" - NOTE last para of split_line makes .results EXACTLY the same as sqltext
                    splitup_line_simple(s, Chr(3), 11, field, True, True, False, False, "", False, False, False)

                    ' field(2) is the key and field(3) the saved title. Only rows already added
                    ' are searched, so a marker must come after its entry in the file, as
                    ' write_history writes it. A key containing a space is ignored. The matching
                    ' row's Saved cell gets an image, with the title kept in its Tag.
                    If field(1) = "save" Then '=========== "save|<searchkey>|<savedtitle>" - which indicates the entry above has been saved
                        If InStr(field(2), " ") = 0 Then
                            For Each r As DataRow In xg.DataRows
                                If r.Cells(11).Value = field(2) Then        'this key above
                                    With r.Cells(4)
                                        .BackgroundImage = dbamdi.imagetab.Images.Item("grd")
                                        .BackgroundImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
                                        .Tag = field(3)
                                        .Value = ""
                                    End With
                                End If
                            Next
                        End If
                    Else
                        '=========== if an sql - add to list
                        'add if .results exists
                        If Trim(field(5)) <> "" Then
                            'convert a.m./p.m. if not a date
                            If Not IsDate(field(1)) Then
                                ' Lines whose SQL text, field(5), is blank never reach here and
                                ' get no sequence number. 'a.m.' and 'p.m.' are rewritten to AM
                                ' and PM only when the text does not already parse, e.g. '9:05
                                ' p.m.' becomes '9:05 PM'.
                                field(1) = Replace(field(1), "a.m.", "AM")
                                field(1) = Replace(field(1), "p.m.", "PM")
                            End If


                            'check if a date
                            If IsDate(field(1)) Then
                                ' A parseable timestamp yields separate HH:mm and yyyy-MM-dd
                                ' strings for the Time and Date columns.
                                dt = CDate(field(1))
                                stime = dt.ToString("HH:mm")
                                sdate = dt.ToString("yyyy-MM-dd")
                            Else    'try splitting up - should be "2002-01-20 12:18" usually
                                sdate = ""
                                stime = ""
                                ' Otherwise the text is split on a space into date and time parts.
                                ' Each part is reformatted only if it parses on its own, and kept
                                ' as raw text if not.
                                split_two(field(1), " ", sdate, stime, True)
                                If IsDate(sdate) Then sdate = CDate(sdate).ToString("yyyy-MM-dd")
                                'need to set both time and date if date exists
                                If IsDate(stime) Then stime = CDate(stime).ToString("HH:mm")
                            End If


                            '=========== db name as field 7 (index 6)

                            NoOfEntries += 1
                            ' AddNew returns a row still being edited; EndEdit below commits it to
                            ' DataRows.
                            Dim nr = xg.DataRows.AddNew
                            nr.Cells(0).Value = stime                       'time
                            nr.Cells(1).Value = field(6)                    'dbs name
                            SQLtext = field(5)
                            ' Chr(1) and Chr(2) stand for CR and LF within a line, so multi-line
                            ' SQL and results fit on one file line.
                            SQLtext = Replace(SQLtext, Chr(1), vbCr)
                            SQLtext = Replace(SQLtext, Chr(2), vbLf)
                            nr.Cells(2).Value = SQLtext     'sql text
                            ' Elapsed is stored as Decimal so the numeric column sorts by value.
                            ' Non-numeric text leaves the cell Nothing, which Set_SQLHist_xg reads
                            ' as 0.
                            If IsNumeric(field(2)) Then                     'elapsed
                                nr.Cells(3).Value = CDec(field(2))
                            Else
                                nr.Cells(3).Value = Nothing
                            End If
                            'result saved in one string 3 - e.g. "nn rows affected" or "2 Err 235: err msg"
                            SQLtext = field(3)
                            SQLtext = Replace(SQLtext, Chr(1), vbCr)
                            SQLtext = Replace(SQLtext, Chr(2), vbLf)
                            nr.Cells(5).Value = SQLtext

                            'only the tag is needed - column hidden as not set visible
                            nr.Tag = NoOfEntries.ToString
                            nr.Cells(6).Value = field(7)    'query name
                            nr.Cells(7).Value = field(8)    'explain
                            nr.Cells(8).Value = field(9)    'full query time = date and time, for req rets only
                            nr.Cells(9).Value = field(1)    'time and date of query
                            ' The running count gives seq values 1, 2, 3 and so on, in file order;
                            ' sort_history sorts on this column.
                            nr.Cells(10).Value = NoOfEntries
                            nr.Cells(11).Value = field(10)  'a random key, for future use
                            nr.Cells(12).Value = field(11)  'form whence sql is executed
                            nr.Cells(13).Value = sdate      'date

                            ' Only the text before any '(' is kept, e.g. 'sales (srv1)' gives
                            ' 'sales'. FilterEntries compares each row's database with the same
                            ' trimmed prefix.
                            dbname = text_before(field(6), "(").Trim
                            nr.EndEdit()

                            nr = Nothing

                            '=========== add dbs to combobox in dbs name
                            If dbname <> "" Then
                                ' Each database name is listed once in the combo, however many
                                ' entries use it.
                                If Not collection_contains_value(dbcoll, dbname, False) Then
                                    dbcoll.Add(dbname)
                                End If
                            End If

                            'add double-click handler to each cell
                            For Each c As Cell In xgHist.DataRows(NoOfEntries - 1).Cells
                                ' Every cell of the new row gets the double-click handler. The row
                                ' is taken from xgHist by position as the row just added.
                                AddHandler c.DoubleClick, AddressOf xgHist_MouseDoubleClick
                            Next

                            'update status bar every 100
                            If NoOfEntries Mod 100 = 0 Then
                                ' Every 100 entries the status line is updated, and DoEvents lets
                                ' pending window messages run during a long read.
                                ToolStripStatusLabel1.Text = NoOfEntries & " entries loaded...."
                                DoEvents() ' allow keys to be detected
                            End If

                        End If
                    End If

                End If
            Next

            xg.Visible = True

            If dbug Then mod_trace("hist_read_end", "lines=" & NoOfEntries, "", "", "", "", "", "", "")

            ' The rows are sorted by seq before loading_grid is cleared, and only then is the last
            ' row selected. get_entry_xg therefore shows the newest entry in file order.
            sort_history()
            loading_grid = False
            Call xg_set_last_row(xg)
            get_entry_xg(xg.CurrentRow)

            ' Rebuilding the combo resets it to 'All databases', which reruns FilterEntries.
            Call Load_cmbdbs()


        Catch ex As Exception

            err_msg_simple("history_read", Err.Description, "")
            xg.Visible = True

        End Try

        loading_grid = False

    End Sub
    ''' <summary>
    ''' Keeps only the last N entries. write_history rewrites the current file with the newest N
    ''' rows in file order, and the grid is then reread from that file. Blank input cancels,
    ''' non-numeric input is refused, and a negative number becomes 0, which writes an empty file.
    ''' </summary>
    Sub menpurge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menpurge.Click

        On Error GoTo cleanup

        Dim num As Integer
        Dim s As String

        s = InputBox("Enter the number of entries you wish to retain in the History file (" & history_file & ")." & vbCrLf & _
            "Note: this currently contains " & xgHist.DataRows.Count & " entries")

        If s = "" Then Exit Sub
        If Not IsNumeric(s) Then
            MsgBox("You must enter a numeric value")
            Exit Sub
        End If

        ' Val followed by assignment to an Integer rounds the value, so '12.7' keeps 13 entries.
        num = Val(s)
        If num < 0 Then num = 0

        write_history(history_file, num)
        If history_file <> "" Then history_read_xg(history_file, xgHist, ToolStripStatusLabel1)

        Exit Sub

cleanup:

    End Sub

    ''' <summary>
    ''' Find Next: scans rows in displayed sort order, starting just after the position in fstart,
    ''' for the first SQL Text containing fstring, ignoring case. A hit becomes the current row, the
    ''' only selected row and the top visible row, and fstart moves to it. Reaching the end reports
    ''' not found without wrapping and leaves fstart unchanged.
    ''' </summary>
    Sub menrfind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrfind.Click

        Try

            ' For repeated find.
            ' Check if we did new search or not.
            Dim col As Integer, i As Integer

            If Len(fstring) = 0 Then Exit Sub

            Dim sort_rows As Xceed.Grid.Collections.ReadOnlyDataRowList = xgHist.GetSortedDataRows(True)

            For i = fstart + 1 To xgHist.DataRows.Count
                ' sort_rows maps a sorted position to the row's index in DataRows. The reported
                ' line is that sorted position, and byte is the 1-based character position from
                ' InStr.
                col = InStr(1, xgHist.DataRows(sort_rows(i - 1).Index).Cells(xgHist.Columns.IndexOf("SQL Text")).Value, fstring, CompareMethod.Text)
                If col > 0 Then
                    fstart = i

                    xgHist.CurrentRow = xgHist.DataRows(sort_rows(i - 1).Index)
                    xgHist.SelectedRows.Clear()
                    xgHist.SelectedRows.Add(xgHist.CurrentRow)
                    xgHist.FirstVisibleRow = xgHist.CurrentRow
                    ToolStripStatusLabel1.Text = "String found at byte " & col.ToString & " in line " & i
                    Exit Sub
                End If
            Next
            ToolStripStatusLabel1.Text = "Search string not found"

        Catch ex As Exception
            err_msg_simple("dbahist > menrfind_Click: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Writes every row back to the current history file, then disables Save until the next delete.
    ''' </summary>
    Sub mensav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensav.Click

        Try

            write_history(history_file, xgHist.DataRows.Count)
            mensav.Enabled = False

        Catch ex As Exception
            err_msg_simple("dbahist > mensav_Click: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Save As writes all rows to the chosen file, but history_file and the caption keep pointing
    ''' at the current file.
    ''' </summary>
    Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click

        On Error GoTo cleanup

        Dim NewFile As String = get_save_file_name(history_file, "Text Files (*.txt)|*.txt|All Files (*.*)|*.*", 1, "Save History File", "", True)

        If NewFile = "" Then Exit Sub

        write_history(NewFile, xgHist.DataRows.Count)

        Exit Sub

cleanup:

    End Sub

    ''' <summary>
    ''' Status text longer than 30 characters is shown in full in a message box when clicked.
    ''' </summary>
    Private Sub statmsg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles statmsg.Click
        If Len(statmsg.Text) > 30 Then
            msg_box(statmsg.Text, dbamdi, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        End If
    End Sub

    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click
        If Len(ToolStripStatusLabel1.Text) > 30 Then
            msg_box(ToolStripStatusLabel1.Text, dbamdi, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        End If
    End Sub

    Private Sub menprintscreen_Click(sender As Object, e As EventArgs) Handles menprintscreen.Click
        Call Grid_Print(xgHist)
    End Sub


    ''' <summary>
    ''' Calls EndSelection on gridsel when Shift is held as the current cell moves, and StartSel
    ''' otherwise.
    ''' </summary>
    Private Sub xgHist_CurrentCellChanged(sender As Object, e As EventArgs) Handles xgHist.CurrentCellChanged
        Try
            If gridsel Is Nothing Then Exit Sub
            If My.Computer.Keyboard.ShiftKeyDown Then
                gridsel.EndSelection()
            Else
                gridsel.StartSel()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Every row change reloads the detail panes. btnshows is shown only for entries whose savedas
    ''' is set, which get_entry_xg has just loaded into SQLHist.
    ''' </summary>
    Private Sub xgHist_CurrentRowChanged(sender As Object, e As EventArgs) Handles xgHist.CurrentRowChanged
        Try
            If xgHist.Columns.Count < 2 Then Exit Sub
            If xgHist.CurrentRow Is Nothing Then Exit Sub
            get_entry_xg(xgHist.CurrentRow)
            btnshows.Visible = SQLHist.savedas <> ""

        Catch ex As Exception
            err_msg_simple("dbahist > xgHist_CurrentRowChanged: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Attached to each cell by history_read_xg. A double-click on the Saved column (index 4) opens
    ''' the saved results, and anywhere else sends the SQL to the calling window. Both act on the
    ''' current row, already loaded by the row change.
    ''' </summary>
    Private Sub xgHist_MouseDoubleClick(sender As Object, e As MouseEventArgs)

        If xgHist.CurrentRow Is Nothing Then Exit Sub

        Dim c As Cell = DirectCast(sender, Cell)

        If c.ParentColumn.Index = 4 Then
            RetrieveHistory()
        Else
            RetriveSQL()
        End If

    End Sub

    Private Sub xgHist_GotFocus(sender As Object, e As EventArgs) Handles xgHist.GotFocus
        ' The markers 'g', 's' and 'r' tell mencopy_Click which control to copy from.
        control_with_focus = "g"
    End Sub


    Private Sub xgHist_Sorted(sender As Object, e As EventArgs) Handles xgHist.Sorted
    End Sub

    Private Sub xgHist_SortedColumnsChanged(sender As Object, e As EventArgs) Handles xgHist.SortedColumnsChanged
        ' Any sort change marks the layout to be saved by dbahist_FormClosing.
        have_moved_cols = True
    End Sub

    Private Sub btnshows_Click(sender As Object, e As EventArgs) Handles btnshows.Click
        RetrieveHistory()
    End Sub

    ''' <summary>
    ''' Resets sorting to the seq column alone, so rows appear in file order whatever sort was
    ''' applied before.
    ''' </summary>
    Private Sub sort_history()
        'sort by sequence - always
        xgHist.SortedColumns.Clear()
        xgHist.SortedColumns.Add(xgHist.Columns(10), False)
    End Sub

    Private Sub menselall_Click(sender As Object, e As EventArgs) Handles menselall.Click, menselall2.Click
        Try
            gridsel.SelectAll()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies from the control that last got focus: selected or whole text from the SQL or result
    ''' box, otherwise the grid selection. Before any focus is recorded, the grid is used.
    ''' </summary>
    Private Sub mencopy_Click(sender As Object, e As EventArgs) Handles mencopy.Click, mencopy2.Click
        Try

            Select Case control_with_focus
                Case "s"
                    CopyTextBox(txtsql)

                Case "r"
                    CopyTextBox(txtresult)

                Case Else
                    do_copy_new_xg(xgHist, ToolStripStatusLabel1, dbamdi, False, gridsel, False, False, False, True)

            End Select


        Catch
        End Try
    End Sub


    Public Sub CopyTextBox(ByVal t As TextBox)

        'copy selected text if present else whole text
        If t.SelectedText = "" Then
            do_copy(t.Text, ToolStripStatusLabel1)
        Else
            do_copy(t.SelectedText, ToolStripStatusLabel1)
        End If

    End Sub

    ''' <summary>
    ''' A click on a column header clears the multi-row selection; any error is ignored.
    ''' </summary>
    Private Sub cmr_MouseDown(sender As Object, e As MouseEventArgs)
        Try
            If gridsel IsNot Nothing Then gridsel.ResetSelection()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Maps indexes 0 to 5 to the six Run From items, matching the filter order SQL, Query Builder,
    ''' Inline Edit, Row Update, Script, Search Table. Any other index returns the last item.
    ''' </summary>
    Private Function menrfrom(ByVal index As Short) As System.Windows.Forms.ToolStripMenuItem
        Select Case index
            Case 0
                Return _menrfrom_0
            Case 1
                Return _menrfrom_1
            Case 2
                Return _menrfrom_2
            Case 3
                Return _menrfrom_3
            Case 4
                Return _menrfrom_4
            Case Else
                Return _menrfrom_5
        End Select
    End Function

    Private Sub txtsql_GotFocus(sender As Object, e As EventArgs) Handles txtsql.GotFocus
        control_with_focus = "s"
    End Sub

    Private Sub txtresult_GotFocus(sender As Object, e As EventArgs) Handles txtresult.GotFocus
        control_with_focus = "r"
    End Sub

    Private Sub btnfiltgo_Click(sender As Object, e As EventArgs) Handles btnfiltgo.Click
        Try
            ' The box colour is set by SetFilterColour before the rows are refiltered.
            SetFilterColour(txtfilter)
            FilterEntries()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmbdbs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbdbs.SelectedIndexChanged
        Try
            ' Also raised when Load_cmbdbs resets the selection to index 0.
            FilterEntries()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtfilter_GotFocus(sender As Object, e As EventArgs) Handles txtfilter.GotFocus
        ' 'Filter entries' is placeholder text. It is cleared on focus, restored when the box is
        ' left empty, drawn grey by txtfilter_TextChanged, and treated as no filter by
        ' FilterEntries.
        If txtfilter.Text = "Filter entries" Then txtfilter.Text = ""
    End Sub

    Private Sub txtfilter_Leave(sender As Object, e As EventArgs) Handles txtfilter.Leave
        Try
            If txtfilter.Text = "" Then txtfilter.Text = "Filter entries"
        Catch
        End Try
    End Sub
    Private Sub txtfilter_TextChanged(sender As Object, e As EventArgs) Handles txtfilter.TextChanged
        Try
            If txtfilter.Text = "Filter entries" Then
                txtfilter.ForeColor = Color.DarkGray
            Else
                txtfilter.ForeColor = Color.Black
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo with 'All databases' at index 0, followed by the names in dbcoll as ordered
    ''' by collection_sort. Setting index 0 raises SelectedIndexChanged when the index changes,
    ''' which reruns FilterEntries.
    ''' </summary>
    Private Sub Load_cmbdbs()
        'load up dbs into combobox
        Try
            cmbdbs.Items.Clear()
            cmbdbs.Items.Add("All databases")

            dbcoll = collection_sort(dbcoll, True)
            For Each s As String In dbcoll
                cmbdbs.Items.Add(s)
            Next

            cmbdbs.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SplitContainer2_Panel1_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainer2.Panel1.Paint

    End Sub

    ''' <summary>
    ''' Decides visibility row by row: a row stays visible only if it passes the database choice,
    ''' the text filter and the Run From flags. The status line then reports the total and the
    ''' displayed counts. Rows are only hidden, never removed.
    ''' </summary>
    Private Sub FilterEntries()

        Dim r As DataRow
        Dim do_dbs As Boolean = False, do_ft As Boolean = False, do_notcontain As Boolean = False
        Dim num_dis As Long = 0, num_tried As Long
        Dim dbs As String, filtstring As String
        Dim rhit As Boolean
        Dim rows_to_hide As Collection = Nothing
        Dim first_pass As Boolean = True
        Dim and_param As Boolean = False
        Dim inc_multi As Boolean = False
        Dim s As String, d As String

        Try

            'parms
            If cmbdbs.SelectedIndex = 0 Then
                dbs = ""
            Else
                dbs = CStr(cmbdbs.SelectedItem)
            End If

            'filter string
            filtstring = txtfilter.Text
            ' Both placeholder texts count as an empty filter.
            If filtstring = "Filter objects" Or filtstring = "Filter entries" Then filtstring = ""

            'put hide rows into collection - this gets list of 'not matching' rows
            rows_to_hide = New Collection

            'apply filter, if filled in
            s = filtstring
            ' Prefix characters are stripped in a fixed order, '-' then '.' then '*' then '+',
            ' each at most once. So '-.abc' sets do_notcontain and do_ft with 'abc' left, while
            ' '.-abc' sets only do_ft and leaves '-abc'.
            If Strings.Left(s, 1) = "-" Then
                do_notcontain = True
                s = Mid(s, 2)
            End If

            If Strings.Left(s, 1) = "." Then
                s = Mid(s, 2)
                do_ft = True
            End If

            If s.StartsWith("*") Then
                and_param = True
                s = Mid(s, 2)
            End If
            If s.StartsWith("+") Then
                inc_multi = True
                s = Mid(s, 2)
            End If


            '=========== apply filter, if filled in
            ToolStripStatusLabel1.Text = "Applying filter..."
            ToolStripStatusLabel1.BackColor = Color.LightGreen
            DoEvents()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            num_tried = 0
            For Each r In xgHist.DataRows
                num_tried += 1
                rhit = True
                'dbs
                If dbs <> "" Then
                    ' The database test compares the text before any '(' in the Database cell, the
                    ' same form that Load_cmbdbs lists.
                    d = text_before(r.Cells(1).Value, "(").Trim
                    rhit = d = dbs
                End If

                If filtstring <> "" And rhit Then
                    ' The text test runs on the SQL text first and, if that fails, on the result
                    ' text, so a hit in either keeps the row.
                    rhit = do_filter_xg_one(r.Cells(2).Value, s, do_ft, do_notcontain, inc_multi, and_param, first_pass)
                    If Not rhit Then rhit = do_filter_xg_one(r.Cells(5).Value, s, do_ft, do_notcontain, inc_multi, and_param, first_pass)
                End If


                ' A row whose source item is unchecked is hidden; an empty or unlisted source
                ' never hides a row.
                If rhit Then
                    Dim rfrom As String = r.Cells(12).Value
                    If Not menrfrom(0).Checked And rfrom = "SQL" Then rhit = False
                    If Not menrfrom(1).Checked And rfrom = "Query Builder" Then rhit = False
                    If Not menrfrom(2).Checked And rfrom = "Inline Edit" Then rhit = False
                    If Not menrfrom(3).Checked And rfrom = "Row Update" Then rhit = False
                    If Not menrfrom(4).Checked And rfrom = "Script" Then rhit = False
                    If Not menrfrom(5).Checked And rfrom = "Search Table" Then rhit = False
                End If


                If rhit Then num_dis += 1
                ' Every 1000th row tried that fails the filter is left visible in this loop and
                ' added to rows_to_hide instead. The second block hides those rows afterwards, so
                ' with rows 1000 and 2000 failing, both end up hidden after the loop.
                If num_tried Mod 1000 = 0 And Not rhit Then
                    rhit = True
                    rows_to_hide.Add(r)
                End If
                r.Visible = rhit
            Next
        Catch ex As Exception
            err_msg_simple("FilterEntries", ex, "")
        End Try

        Try
            'now hide that required
            For Each r In rows_to_hide
                r.Visible = False
            Next
            xgHist.Visible = True
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' d_tot counts all rows, shown or hidden. The displayed count is added only when some
            ' rows are hidden, e.g. a total of 500 with 42 passing shows the total and '(42
            ' displayed)'.
            Dim d_tot As Integer = xgHist.DataRows.Count
            ToolStripStatusLabel1.Text = format_word("entry", d_tot, False) & " displayed"
            If d_tot <> num_dis Then ToolStripStatusLabel1.Text = format_word("entry", d_tot, False) & " (" & num_dis & " displayed)"
            ToolStripStatusLabel1.BackColor = SystemColors.Control
            ' With no row shown, the detail boxes are cleared so they do not show a hidden entry.
            If num_dis = 0 Then
                txtsql.Text = ""
                txtresult.Text = ""
            End If

        Catch ex As Exception

        End Try

    End Sub


End Class
