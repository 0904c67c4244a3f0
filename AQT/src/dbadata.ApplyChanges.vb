' Part of the data window form: it applies inline edits to the database, opens a related table for
' the current row, re-filters the main query and keeps lock, resize, font and menu state in step.
' apply_changes can confirm the statement, can run a count query to reject non-unique keys, then
' runs the statement through do_sql_new and reports 0, 1 or 2 to its caller. show_related_table
' and frmquery_showdata build SQL text from the current row or a filter and reload a grid. The
' methods share ToolStripStatusLabel1 for progress, plus form state such as dbadata_locked,
' more_rows, aqtq and sql_where.
#Region " Imports"

Imports System
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.IO
Imports System.Threading
Imports Xceed.Grid
Imports Xceed.Editors
Imports Xceed.Grid.Editors

#End Region

Partial Class dbadata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its ShortcutKeys value is shown in the hint when the user declines an update in
    ''' apply_changes.
    ''' </summary>
    Public WithEvents meneby As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Enabled only while the data grid has groups (see show_expand_buttons).
    ''' </summary>
    Public WithEvents menexp0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menexp1 As System.Windows.Forms.ToolStripMenuItem

    'Rel stuff

    'Add filter where clause on (only runs if this bool is set)

    'Prompt:=False - only set for closing the window - in which case reply is implied by prompt for closing

    'F9000939 start
    Private Function apply_changes(ByRef sql As String, ByRef updtype As String, ByRef prompt As Boolean, ByRef doing_delete As Boolean, ByRef count_sql As String, Optional ByVal doing_paste As Boolean = False) As Short
        ' Return codes are 0 when the statement ran, 1 when it was declined, rejected or failed,
        ' and 2 when an update failed and the caller should keep the row for correction or, during
        ' paste, stop. The error handler returns whatever apply_changes holds at that moment. That
        ' is 1, unless the error comes after success sets it to 0.
        On Error GoTo apply_error
        'used by save on each update, and need to know whether prompting for changes (non bulk mode) - so total is done differently
        'update type is either update or insert
        'returns 1 if fails, 0 if passes

        'F9004729 start
        If is_external_file Then
            ' False converts to 0 in a Short function, so external files report success without
            ' running anything.
            Return False
        End If
        'F9004729 end

        Dim bulk_error As Boolean = False
        Dim sqlerr As String
        Dim actiontaken As String = "" 'F9000939 for msgs
        ' Set to 1 first, so every early Exit Function, such as empty sql, reports failure.
        apply_changes = 1
        actiontaken = updtype
        ' Drops a trailing "e" so the verb can take "ing" or "ed". "update" becomes "updat", which
        ' gives "updating" and "updated". "insert" has no trailing "e", so it gives "inserting"
        ' and "inserted".
        If Microsoft.VisualBasic.Right(actiontaken, 1) = "e" Then
            actiontaken = Microsoft.VisualBasic.Left(actiontaken, Len(actiontaken) - 1)
        End If

        If Len(sql) = 0 Then
            Exit Function
        End If
        If prompt Then
            If MsgBox("Do you want to run the following " & updtype & "?" & vbCrLf & sql, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                ' Only the first letter of the action picks the branch; only updates get the hint.
                Select Case Microsoft.VisualBasic.Left(actiontaken, 1)
                    Case "u" 'update
                        Dim hotkey As String
                        If meneby.ShortcutKeys = Keys.None Then
                            hotkey = ""
                        Else
                            hotkey = " (" & meneby.ShortcutKeys.ToString & ")"
                        End If
                        MsgBox("Note: you can cancel the Update by hitting Edit Data > Cancel row update" & hotkey)
                    Case Else

                End Select
                Return 1
            End If
        End If

        ' The count check runs only when a count query was supplied, the key is not known to be
        ' unique and the option is on. VB's And evaluates all three conditions.
        If count_sql <> "" And Not key_is_unique And (opt.edit_check_number.value = True) Then
            'only do this unless keycol is unique
            'F9000939, also add to histfile
            'use disp_colinfo_array_n (insert uses param query) to get count of rows on sql FROM SQL_ROW_COUNT_DATAWIN (as test)
            ToolStripStatusLabel1.Text = "Checking that row is unique"
            Cursor.Current = Cursors.WaitCursor

            If dbug Then Call mod_trace("dbadata", "---------->", "check_unique", "", "", "", "", "", "")

            disp_colinfo_array_new(db, count_sql, ToolStripStatusLabel1, Nothing, True, "", "", "", Nothing, abortbutton, -1, "", False)

            Cursor.Current = Cursors.Default
            ToolStripStatusLabel1.Text = ""
            'F9000945 col is at start
            If query_results_rows > 0 And query_results_cols > 0 Then
                ' The first cell of the first result row holds the count. For example, "3" aborts
                ' the change, while "1" or "0" lets it run.
                If Val(query_results(1, 1)) > 1 Then
                    MsgBox("Error: this will change " & query_results(1, 1) & " rows. Your key is not unique. Change aborted.", MsgBoxStyle.Exclamation)
                    Return 1
                End If
            Else
                ' No rows or no columns back from the count query counts as a failure, and the
                ' change is not attempted.
                MsgBox("Processing error while checking row uniqueness" & vbCrLf & errmsg, MsgBoxStyle.Exclamation)
                Return 1
            End If
        End If
        ToolStripStatusLabel1.Text = actiontaken & "ing row"
        Cursor.Current = Cursors.WaitCursor

        If dbug Then Call mod_trace("dbadata", "---------->", actiontaken & "ing row", "", "", "", "", "", "")
        SQLHistory.runfrom = "Inline Edit" '3.5157 not F9003776, F9009373
        sqlerr = "" 'F9000939
        ' do_sql_new returns True on success; its message comes back in sqlerr, and bulk_error is
        ' set when the row count needs checking.
        If do_sql_new(db, sql, opt.maxrows(db), opt.maxcol(db), Nothing, _
                     "N", bulk_error, sqlerr, 0, False, _
                     ToolStripStatusLabel1, Nothing, Nothing, False, False, True, False, True, Nothing, Nothing, _
                     False, False, 1, False, 1, opt.hist_inc_edit(db), False, False, False, True, _
                     False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, _
                     abortbutton, Nothing, Nothing, "", Nothing) Then  '3.0117 'F9000939
            Cursor.Current = Cursors.Default
            'F9001503 insert not updating non linked column tables
            'F9002467 need to deal with when 0 rows were updated
            'F9005427 Ensure insert was done
            If bulk_error Then
                ' Zero or more than one affected row only produces a warning, and the function
                ' still returns 0 below.
                If sqlexec_numrows = 0 Then
                    MsgBox("Warning - row could not be " & updtype & "d as row could not be found - check you are still connected to DB")
                ElseIf sqlexec_numrows <> 1 Then
                    MsgBox("Error. " & sqlexec_numrows & " rows were " & updtype & "d. Your key is not unique.", MsgBoxStyle.Exclamation)
                End If
            End If
            apply_changes = 0

            ToolStripStatusLabel1.Text = "Row " & actiontaken & "ed OK"
            'F9007924
            If Microsoft.VisualBasic.Left(actiontaken, 1) = "u" Then
                ToolStripStatusLabel1.Text = "Row " & actiontaken & "ed OK"
            End If
        Else
            Cursor.Current = Cursors.Default
            ToolStripStatusLabel1.Text = sqlerr
            apply_changes = 1
            ' Deletes fall through to Exit Function with 1. Inserts return 1 after the hint.
            ' Updates return 2 unless the user picks Cancel.
            Select Case Microsoft.VisualBasic.Left(actiontaken, 1)
                Case "d"
                    MsgBox("Error deleting row" & vbCrLf & sqlerr)
                Case "u"
                    ' During paste no choice is offered; 2 tells the caller to stop pasting
                    ' further rows.
                    If doing_paste Then
                        MsgBox("Error updating row" & vbCrLf & sqlerr & vbCrLf & "No further rows will be updated", MsgBoxStyle.Exclamation)
                        Return 2
                    End If
                    If MsgBox("Error updating row" & vbCrLf & sqlerr & vbCrLf & "Hit OK to correct the data, or Cancel to cancel the update", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.Question) = MsgBoxResult.Cancel Then
                        Return 1
                    End If
                    Return 2
                Case "i"
                    MsgBox("Error inserting row" & vbCrLf & sqlerr & vbCrLf & "Note: you can cancel the Insert by hitting F12", MsgBoxStyle.Exclamation)
                    Return 1
            End Select
        End If
        Exit Function
apply_error:
        err_msg_simple("apply_changes", Err.Description, "")
        Exit Function
    End Function

#Region " Change Font"
    ''' <summary>
    ''' The same font goes to both the main data grid and the related-table grid, so they stay
    ''' matched.
    ''' </summary>
    Public Sub change_font(ByVal fontname As String, ByVal fontsize As Integer, ByVal fontstyle As Integer)
        '2.025
        Call set_font_xg(xgData, fontname, fontsize, fontstyle, True, 0)
        Call set_font_xg(xgRel, fontname, fontsize, fontstyle, True, 0)
    End Sub
#End Region
    ''' <summary>
    ''' Returns the connection flag, so callers can simply exit when it is False; the user is told
    ''' why.
    ''' </summary>
    Private Function check_dbs_active() As Boolean
        '5.008
        Dim res As Boolean
        res = dbadata_dbsactive
        If Not dbadata_dbsactive Then
            MsgBox("Function not available as you are not connected to database " & dbadata_dbname, MsgBoxStyle.OkOnly)
        End If
        Return res
    End Function

    Private Sub unused_check_font()
        'F9000046 never used?
        'F9003585 dlights
        Exit Sub

    End Sub
    ''' <summary>
    ''' Nothing to delete when no grid info exists, no LOB files were written, or the sequence is 0
    ''' because the query never ran.
    ''' </summary>
    Public Sub cleanup_lobfiles()
        'Delete all LOB files for the query
        Try
            If gridinfo Is Nothing Then
                Exit Sub
            End If
            If gridinfo.grid_haslobfiles = False Or gridinfo.grid_lobfileseq = 0 Then
                'F9007280 if query did not run, then there is no lobfile seq
                Exit Sub
            End If
            ToolStripStatusLabel1.Text = "Removing LOB files - please wait"
            ' Removes the files in lobfiledir that carry this grid's sequence number.
            purgedir(lobfiledir, gridinfo.grid_lobfileseq)
            ToolStripStatusLabel1.Text = ""
        Catch ex As Exception
            'F9000755 on abort
        End Try


    End Sub 'cleanup_lobfiles

    ''' <summary>
    ''' Used by frmquery_showdata before a refresh when more_rows says the cursor is still open.
    ''' Clearing more_rows stops further fetches from the closed query.
    ''' </summary>
    Private Sub close_query()
        'remove more_rows, and aqt_cursor_close
        If Not aqtq Is Nothing Then
            aqtq.CloseQuery("dbadata", True)
            aqtq = Nothing
        End If
        ToolStripStatusLabel1.Text = "Query has been closed"
        more_rows = False

    End Sub

    ''' <summary>
    ''' Fills xg with one row per visible column of xgData, in the order it is displayed, listing
    ''' title, type, length and source. Type, length and source come from the aqtcolinfo in the
    ''' column Tag. Columns without one get blanks.
    ''' </summary>
    Private Sub dbacols_load_xg(ByRef xg As Xceed.Grid.GridControl)
        'F9003585
        On Error GoTo dbacols_error
        Dim R As Xceed.Grid.DataRow
        Dim c As Xceed.Grid.Column
        Dim i As Short
        Dim ci As aqtdbinterface.aqtcolinfo
        'F9008221

        Call grid_setup_xg(xg, True, True, "simple")
        xg.Columns.Clear()
        xg.Columns.Add(New Xceed.Grid.Column("Column", GetType(System.String)))
        xg.Columns.Add(New Xceed.Grid.Column("Type", GetType(System.String)))
        xg.Columns.Add(New Xceed.Grid.Column("Len", GetType(System.String)))
        xg.Columns.Add(New Xceed.Grid.Column("Source", GetType(System.String)))
        xg.DataRows.Clear()

        ' GetColumnAtDisplayableIndex follows the user's on-screen column order, not the index the
        ' columns were added in.
        For i = 0 To xgData.Columns.Count - 1
            'F9005427
            c = xgData.Columns.GetColumnAtDisplayableIndex(i)
            If Not c.Visible Then
                GoTo nextitem1
            End If
            R = xg.DataRows.AddNew
            R.Cells(0).Value = c.Title.ToString

            If TypeOf c.Tag Is aqtdbinterface.aqtcolinfo Then
                ci = DirectCast(c.Tag, aqtdbinterface.aqtcolinfo)

                R.Cells(1).Value = col_type(dbg, ci.coltype, False)
                R.Cells(2).Value = ci.colprec.ToString
                R.Cells(3).Value = ci.Tag
            Else
                R.Cells(1).Value = ""
                R.Cells(2).Value = ""
                R.Cells(3).Value = ""
            End If

            R.EndEdit()
            R = Nothing
nextitem1:
        Next i
        Call GridSetColWidth(xg, opt.maxwidth.value, False, -1, False)
        Exit Sub
dbacols_error:
        err_msg_simple("dbacols_load", Err.Description, "")
    End Sub 'dbacols_load
#Region " Lock"
    ''' <summary>
    ''' Each call flips the lock. Calling it twice returns the form to its first state, and
    ''' set_checked refreshes the menu ticks to match.
    ''' </summary>
    Private Sub dolock()
        'called by set_lock - changes state each time
        dbadata_locked = Not dbadata_locked
        If dbadata_locked Then
            ToolStripStatusLabel1.Text = "Window is locked"
        Else
            ToolStripStatusLabel1.Text = "Form is no longer locked"
        End If
        Call set_checked()
    End Sub
#End Region
#Region " Other stuff"
    ''' <summary>
    ''' Skipped during form load. Example: with the caption shown and ts.Top = 0 the split container
    ''' starts at 50; without the caption it starts at 30.
    ''' </summary>
    Private Sub doresize()
        'A very simple resize - just resize the object - do not redraw
        'F9005427 fix slow resize
        If loading_form Then Exit Sub

        Dim i As Integer
        If showcaption = 1 Then
            i = 20 + 25
        Else
            i = 25
        End If
        sc.Top = ts.Top + i + 5
        ' The height leaves room below for both status bars plus a fixed 45 margin.
        sc.Height = Me.Height - sc.Top - statmsg.Height - statinfo.Height - 45
        sc.Left = 8
        sc.Width = Me.Width - 30

    End Sub
#End Region
    ''' <summary>
    ''' Builds "select ... where relcol op value and ..." from the current data row and the join
    ''' columns of tj. It then runs the query into xgRel and shows the final SQL in the status bar.
    ''' It needs a current DataRow and an open database.
    ''' </summary>
    Private Sub show_related_table(ByVal tj As QTabJoin)
        On Error GoTo show_related_error
        'TJ is the QTabjoin object for the relationship to be used

        Dim sql As String = ""
        Dim sql_join As String = ""
        Dim col_join As String = ""
        Dim colval As String = ""
        Dim colno As Short = 0 'F9008866
        Dim tabname As String = ""
        Dim tabno As Short = 0
        Dim msg As String = ""
        Dim is_error As Boolean = False
        Dim joinopdesc As String = ""
        Dim joinop As String = ""
        Dim tjc As QTabJoinCol 'joincol objects
        Dim R As Xceed.Grid.DataRow
        Dim sharedcolno As Short = 0
        Dim reltabcolno As Short = 0
        Dim coltype As Short = 0
        'tabno is the table number in tabinfo
        'tabname is the name of the table at end of rel (empty if in datatable)

        If xgData.CurrentRow Is Nothing Then Exit Sub
        If Not TypeOf xgData.CurrentRow Is Xceed.Grid.DataRow Then Exit Sub
        R = DirectCast(xgData.CurrentRow, Xceed.Grid.DataRow)
        tabname = tj.rel_tabname

        If Not dbopen(db) Then
            MsgBox("Database has been closed")
            Exit Sub
        End If
        ' A table number of 0 means the related table could not be found, and the method quits
        ' without a message.
        tabno = get_colinfo(db, tabname, "", "", "", "", "", ToolStripStatusLabel1, Nothing, False, False, False, "", abortbutton, False, "T", True, "", False)

        If tabno = 0 Then Exit Sub
        sql = get_tabsql(db, tabinfo(tabno).tname_quoted, "", "", "", "", "", ToolStripStatusLabel1, Nothing, abortbutton, "")

        sql = sql & " where "

        ' Each join column adds one condition, joined with " and ". Example: join columns a with
        ' "=" holding 5 and b holding Nothing give "a = 5 and b is null", with the value formatted
        ' as a literal for the column type.
        For Each tjc In tj.JoinCols
            'for each column in rel, Add column_name and op and value to sql statement
            col_join = format_col_name(db, tjc.rel_colname, False, False)

            colno = get_col_number_in_query(tjc.colname, coltype)
            reltabcolno = get_col_number_in_table(tjc.rel_colname, 0, tabname)  'F9008254
            msg = "Unable to link to table " & tabname & " as cannot find column "

            ' -1 means the join column is not in the current results, and 0 the related column is
            ' not in the table; either case aborts with a message.
            If colno = -1 Then
                MsgBox(msg & tjc.colname & " in your results")
                Exit Sub
            End If
            If reltabcolno = 0 Then
                'Name is stored as rel_colname
                MsgBox(msg & tjc.rel_colname & " in table " & tabinfo(tabno).tname_quoted)
                Exit Sub
            End If
            If tjc.joinop = "" Then
                ' The default "=" is written back into the join object, so it persists for later
                ' uses of tj.
                tjc.joinop = "="
            End If

            joinop = tjc.joinop

            If colno < xgData.Columns.Count Then     '5.033
                'get column value
                colval = CStr(R.Cells(colno).Value)
                'F9001928
                If colval Is Nothing Then
                    joinop = "is"
                    colval = "null"
                Else
                    If reltabcolno <= tabinfo(tabno).cols.Count Then   '5.053 '3.0953
                        Dim cinfo As column_type
                        cinfo = tabinfo(tabno).cols(reltabcolno)
                        Dim aqt_type As Short
                        aqt_type = col_type_rev(db.db_group, cinfo.Type, False)
                        Dim aqt_len As Integer
                        aqt_len = cinfo.len_Renamed 'F9005427 get length of each column
                        ' Types -2 to -4 go straight to format_literal. Types 9 and 11 that parse
                        ' as dates are first rewritten in the connection's date format. All others
                        ' go through get_colval with the related column's type and length.
                        If coltype <= -2 And coltype >= -4 Then
                            colval = format_literal(db, colval, coltype, 0, False, False, False, "", False)
                        Else
                            If coltype = 9 Or coltype = 11 Then
                                If IsDate(colval) Then
                                    colval = (CDate(colval)).ToString(db.dformat)
                                End If
                            End If
                            colval = get_colval(colval, reltabcolno, aqt_type, aqt_len)  'F9005427  'F9006897 aqt_len
                        End If
                    Else
                        colval = ""
                    End If


                End If
            Else
                colval = ""
            End If

            col_join = col_join & " " & joinop & " " & colval

            sql_join = concat(sql_join, col_join, " and ")

        Next

        sql = sql & sql_join

        If tj.joinwhere <> "" Then
            sql = sql & " and " & tj.joinwhere
        End If

        dbadata_locked = True  'otherwise focus moves to the new datawin
        'Populate a blank window on right of current grid, with contents of relationship

        '5.1135
        sharedcolno = 0
        ' The first visible column index is saved before the grid is reset, so the horizontal
        ' scroll position can be restored after the reload.
        If xgRel.Columns.Count > 0 Then
            If xgRel.FirstVisibleColumn Is Nothing Then
                sharedcolno = 0
            Else
                sharedcolno = CShort(xgRel.FirstVisibleColumn.Index)
            End If
        End If
        Call grid_setup_xg(xgRel, True, True, "simple")
        xgRel.BorderStyle = BorderStyle.None

        SQLHistory.runfrom = "Find Data" 'F9003776
        ' joinopdesc receives do_sql_new's message text; on success it is prefixed to the SQL and
        ' shown in the status bar.
        If do_sql_new(db, sql, opt.maxrows(db), opt.maxcol(db), xgRel, _
                    "Y", is_error, joinopdesc, 0, False, _
                    ToolStripStatusLabel1, Nothing, Nothing, False, False, True, False, True, Nothing, Nothing, _
                    False, False, 1, False, 1, opt.hist_inc_linked(db), False, False, False, True, _
                    False, False, False, Nothing, False, False, Nothing, "", querycols_rel, queryparms_rel, _
                    abortbutton, Nothing, Nothing, "", Nothing) = True Then
            ' The scroll position is restored only when it was past the first column and still
            ' exists in the new result set.
            If sharedcolno > 0 And sharedcolno < xgRel.Columns.Count Then
                xgRel.FirstVisibleColumn = xgRel.Columns(sharedcolno)
            End If
            comrel.Enabled = True

            joinopdesc = joinopdesc & ". " & sql
            ToolStripStatusLabel1.Text = joinopdesc
            If mencontot.Checked Then
                Call grid_show_totals(xgRel, True)
            End If
            setup_conrel_menu()
        End If


        Exit Sub

show_related_error:
        err_msg_simple("show_related_table", Err.Description, "")
    End Sub 'show_related_table
    ''' <summary>
    ''' Turns a displayed cell value into an SQL literal for the related table. Oracle date columns
    ''' (type 11) use a to-date form; anything else is converted from display form and then passed
    ''' to format_literal. Wrapping dl in parentheses passes a copy, so the ByRef parameter of
    ''' do_disp_nondisp cannot change the caller's length.
    ''' </summary>
    Private Function get_colval(ByRef colval As String, ByRef colno As Short, ByRef dt As Short, ByRef dl As Integer) As String
        'F9005427
        'used to calculate colval on relationship open (lists)
        'F9001889 disp version converted to numeric
        'F9003725 aqt_len
        'F9008151, special fn for date when oracle

        Dim retval As String = ""

        If db.aqt_type = "O" And dt = 11 Then
            retval = ODBCCode.format_date_todate(db, colval, True)
        Else
            'F9006897 aqtlen
            retval = do_disp_nondisp(colval, dt, (dl), db)  'F9000755
            retval = format_literal(db, retval, dt, 0, False, False, False, "", False) 'F9007924
        End If

        Return retval

    End Function

    Private Sub unused_edit_bypass(ByVal r As Xceed.Grid.Row)
    End Sub

    ''' <summary>
    ''' Replaces the filter part of sql_where with sqlfilter, or appends it after " and " when
    ''' appendwhereclause is set. It then regenerates the SQL and reloads the grid. An empty
    ''' sqlfilter removes the whole where clause.
    ''' </summary>
    Public Sub frmquery_showdata(ByRef sqlfilter As String, Optional ByRef activate_frmquery As Boolean = True, Optional ByVal appendwhereclause As Boolean = False)
        'get data filtered by a value
        'used to filter data when a details/results join is selected.
        '--------------------------------------------------------------
        Dim query_part1 As String
        Dim wherepos As Short
        If Not check_dbs_active() Then
            Exit Sub
        End If
        ' sql_where is only valid after splitup_sql has split the query, so it is split on first
        ' use.
        If Not sql_done_split Then
            splitup_sql()
        End If
        If Len(sql_where) > 0 Then
            'remove start where
            If appendwhereclause Then
                osqlfilter = ""
                query_part1 = sql_where & " and "
            Else
                ' wherepos splits sql_where: text from it onward is the current filter, and text
                ' before it is the prefix that is kept.
                wherepos = findnb(sql_where, 6, 1, False)
                osqlfilter = Mid(sql_where, wherepos)
                query_part1 = Mid(sql_where, 1, wherepos - 1)
            End If
        Else

            osqlfilter = ""
            query_part1 = "where "
        End If

        ' A filter equal to the current one, ignoring outer spaces, skips the requery. In append
        ' mode the old filter counts as empty, so only an empty new filter is skipped.
        If Trim(osqlfilter) = Trim(sqlfilter) Then
            'no change
            Exit Sub
        End If

        If Len(sqlfilter) > 0 Then
            sql_where = query_part1 & sqlfilter
        Else
            sql_where = ""
        End If

        qinfo_Renamed.sql = sql_gen_simple()
        ' A query with rows still pending holds an open cursor, so it is closed before
        ' refresh_data runs the new SQL.
        If more_rows Then
            close_query()
            set_buttons()
        End If
        refresh_data(0, opt.hist_inc_search(db), False)

        ' Errors from here on are ignored, so a failure to activate frmquery does not interrupt
        ' the refresh.
        On Error Resume Next
        'activate the dbasql form to show the filter
        If activate_frmquery Then
            My.Forms.frmquery.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Any hidden data row enables the unhide menu and the unfind button.
    ''' </summary>
    Private Sub set_find_buttons()
        On Error Resume Next
        Dim found As Boolean
        For Each R As Xceed.Grid.DataRow In xgData.DataRows
            If Not R.Visible Then
                found = True
                Exit For
            End If
        Next
        ' When no row is hidden and ShowAllRowsOpt is off, the controls keep their current state.
        ' The option is a one-shot flag that is cleared after it forces an update.
        If found Or ShowAllRowsOpt Then 'F9002194
            menunhiderows.Enabled = found
            butt_setenabled(ts, "unfind", found)
            ShowAllRowsOpt = False
        End If


    End Sub

    ''' <summary>
    ''' The expand, collapse and subtotal controls are shown or enabled only when the data grid has
    ''' at least one group, and all of them move together from one flag.
    ''' </summary>
    Private Sub show_expand_buttons()
        On Error GoTo show_expand_error
        Dim b As Boolean = xgData.Groups.Count > 0

        menexp0.Enabled = b
        menexp1.Enabled = b
        butt_setvis(ts, "collapse", b)
        butt_setvis(ts, "expand", b)
        butt_setvis(ts, "subtotals", b)
        menexp2.Enabled = b
        menexp3.Enabled = b
        butt_setvis(ts, "collapseA", b)
        butt_setvis(ts, "expandA", b)
        Exit Sub
show_expand_error:
        err_msg_simple("show_expand", Err.Description, "")
    End Sub 'show_expand
End Class
