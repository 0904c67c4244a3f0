Imports Xceed.Grid
Imports Xceed.Utils
Imports aqtdbinterface
Imports System.Data.OleDb
Imports Xceed.grid.Collections

Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Searches for datasearch_string without regard to case, starting at row startrow and column
    ''' startcol in sorted order. With showonlymatches, matching rows from startrow on are made
    ''' visible and all others hidden. Without it, the search stops at the first match and
    ''' highlights that cell. A negative startrow does nothing.
    ''' </summary>
    Private Sub findit(ByVal startrow As Integer, ByVal startcol As Short, ByRef showonlymatches As Boolean, ByRef datasearch_highlight As Boolean)
        Dim i As Integer, j As Integer, k As Short
        Dim collen As Integer, pos As Integer
        Dim dr As Xceed.Grid.DataRow
        Dim cdata As String
        Dim nhits As Integer
        Dim rowmatched As Boolean
        On Error GoTo err_renamed

        '  Find contents of grid cell

        If startrow < 0 Then Exit Sub

        xgData.SelectedRows.Clear()

        k = xgData.Columns.DisplayableColumnCount
        ' j indexes this sorted list, so the row number reported to the user is the sorted
        ' position plus one, not the index in DataRows.
        Dim sortedDataRows As Xceed.Grid.Collections.ReadOnlyDataRowList = xgData.GetSortedDataRows(True)
        For j = startrow To xgData.DataRows.Count - 1
            rowmatched = False
            If TypeOf sortedDataRows(j) Is Xceed.Grid.DataRow Then
                dr = sortedDataRows(j)
                ' startcol limits only the first row searched; it is reset to 0 below so every
                ' later row is searched from the first displayable column.
                For pos = startcol To k - 1
                    collen = xgData.Columns.GetColumnAtDisplayableIndex(pos).Index
                    ' Hidden columns are searched only in showonlymatches mode, so a filter can
                    ' match on data the user cannot see.
                    If xgData.Columns.Item(collen).Visible Or showonlymatches Then  ' only search columns that are visible, unless showonlymatches
                        cdata = dr.Cells(collen).Value
                        ' InStr gives a 1-based position, or 0 for no match; for example, "abc" in
                        ' "xxABC" gives 3.
                        i = InStr(1, cdata, datasearch_string, vbTextCompare)

                        If j Mod 10 = 0 Then ToolStripStatusLabel1.Text = "Finding rows......"

                        If i > 0 Then
                            If showonlymatches Then
                                dr.Visible = True
                                nhits = nhits + 1
                                rowmatched = True
                                Exit For
                            Else
                                ' A match in a hidden row ends the search without moving the
                                ' current cell or changing the status text.
                                If Not dr.Visible Then Exit Sub
                                ' cell holds the previously highlighted cell; its color is reset
                                ' first so only one cell stays gray.
                                If Not (cell Is Nothing) Then cell.ResetBackColor()
                                xgData.CurrentCell = dr.Cells(collen)
                                xgData.CurrentCell.BringIntoView()
                                cell = xgData.CurrentCell
                                xgData.CurrentRow = dr
                                cell.BackColor = Color.LightGray  '   CellBackColor
                                ToolStripStatusLabel1.Text = "String '" & datasearch_string & "' found at row " & CStr(j + 1) & " column " & CStr(xgData.CurrentColumn.DisplayableIndex + 1) & " (byte " & CStr(i) & ")"
                                Exit Sub
                            End If
                        End If
                    End If
                Next pos
            End If

            ' Rows before startrow are left as they were; only rows scanned here are hidden.
            If showonlymatches And Not rowmatched Then sortedDataRows(j).Visible = False
            startcol = 0
        Next j
        ' Only showonlymatches can get here with hits, because a match in the other mode exits
        ' above.
        If nhits > 0 Then FindHighlight = True

        If showonlymatches Then
            ToolStripStatusLabel1.Text = "String '" & datasearch_string & "' found in " & format_word("row", nhits, True)
        Else
            ' Reached in normal mode only when no visible match was found.
            ToolStripStatusLabel1.Text = "String '" & datasearch_string & "' not found"
        End If
        Exit Sub
err_renamed:
        err_msg_simple("findit", Err.Description)
    End Sub
    ' Optimized grid row search.
    Private Sub findit2(ByVal startrow As Object, ByVal startcol As Object, ByRef datasearch_style As Short)
        '  Find contents of XGGrid selected columns (column search)
        Dim i As Integer
        ' Runs do_row_search on every sorted row. For any style other than 2, non-matching rows
        ' are hidden and matching ones shown. Style 2 counts matches and moves to the first one,
        ' then makes all rows visible again.
        Dim s As String
        Dim cellmatch As Boolean
        Dim nhits As Integer
        Dim dr As Xceed.Grid.DataRow
        Dim elap As Single
        Dim firsthitrow As Xceed.Grid.DataRow
        Dim hidecol As Boolean
        Dim secondphase As New Collection

        ' Timer() is seconds since midnight; the difference below gives the elapsed seconds shown
        ' in the status text.
        elap = DateAndTime.Timer

        firsthitrow = Nothing

        s = "Finding rows..."
        ToolStripStatusLabel1.Text = s : lblmsg.Text = s

        nhits = 0

        ' abort is checked at the top of each row; DoEvents here and every 1000 rows lets a click
        ' on the abort button be processed.
        abort = False
        butt_setenabled(ts, "abort", True)
        System.Windows.Forms.Application.DoEvents()

        hidecol = datasearch2_string <> ""

        ' The grid stays hidden and applyingLayout stays set until both phases finish; both are
        ' restored at the end of the loop work.
        xgData.Visible = False
        applyingLayout = True

        i = 0
        For Each dr In xgData.GetSortedDataRows(True)
            If abort Then Exit For

            cellmatch = do_row_search(dr, datasearch_style, datasearch_string, datasearch2_string)

            If cellmatch Then nhits = nhits + 1

            If firsthitrow Is Nothing And cellmatch Then firsthitrow = dr

            i = i + 1

            ' With 25,000 rows this updates the status text 25 times.
            If i Mod 1000 = 0 Then
                ToolStripStatusLabel1.Text = "Finding rows (" & i.ToString & " processed)..."
                DoEvents()
            End If

            If datasearch_style <> 2 Then
                ' If showing only matched rows then all other rows get hidden
                ' and matched rows get visible restored.

                ' add rows to secondphase list that do not match for later processing.
                If i Mod 100 = 0 And cellmatch = False Then
                    secondphase.Add(dr)
                    cellmatch = True
                End If

                ' Visible is assigned only when it differs, so rows already in the right state are
                ' not touched.
                If dr.Visible <> cellmatch Then
                    dr.Visible = cellmatch
                End If
            End If

        Next dr

        ' second phase
        If secondphase.Count > 0 Then
            ToolStripStatusLabel1.Text = "Finding rows (second phase)..."
            DoEvents()

            ' Rows queued above are hidden here, which leaves the same visibility as hiding them
            ' in the main loop.
            For Each dr In secondphase
                dr.Visible = False
            Next

        End If

        applyingLayout = False
        xgData.Visible = True

        If (datasearch_style = 2) Then
            showallrows()
        End If

        ' ShowAllRowsOpt reflects whether this search matched anything, and is cleared on zero
        ' hits.
        If nhits > 0 Then
            ShowAllRowsOpt = True
        Else
            ShowAllRowsOpt = False
        End If

        If nhits > 0 Then FindHighlight = True

        If Not (firsthitrow Is Nothing) Then
            xgData.CurrentRow = firsthitrow
        End If

        ToolStripStatusLabel1.Text = "Search condition: """ & datasearch_string & """"
        If datasearch2_string <> "" Then
            ToolStripStatusLabel1.Text = ToolStripStatusLabel1.Text & " and " & datasearch2_string
        End If
        elap = DateAndTime.Timer - elap
        ' i counts rows processed, so after an abort it is less than the total row count. For
        ' example: "3 of 500 rows shown. Elapsed=0.42 secs".
        ToolStripStatusLabel1.Text = ToolStripStatusLabel1.Text & ". " & nhits.ToString & " of " & i.ToString & " rows shown. " & "Note: hit Shift+F5 to unhide all rows. Elapsed=" & elap.ToString("F2") & " secs"
        System.Windows.Forms.Application.DoEvents()

        butt_setenabled(ts, "abort", False)

    End Sub

    Private Sub findit2_old(ByVal startrow As Object, ByVal startcol As Object, ByRef datasearch_style As Short)

    End Sub
    ' Show all rows, don't change current.
    ' Note: this should be relatively expensive
    ' method to call.
    Private Sub showallrows()
        ' Walks DataRows in index order, not sorted order, and leaves the current row unchanged.
        Dim i As Integer
        For i = 0 To xgData.DataRows.Count - 1

            xgData.DataRows(i).Visible = True
        Next
    End Sub

    Private Sub Form_Initialize_Renamed()
        ' V8.3k  Form initialization procedure

        Dim kp As Short

        pivot_display = False
        mult_result_sets = False
        dbadata_retrieved = False
        dbadata_caption = ""
        dbadata_elap = ""
        show_related = False

        lastrow_key = 0
        ' A new collection drops any hidden-column entries from a previous result.
        hidden_cols = New Collection
        is_retrieved_display = False

        layout_file = ""
        layout_fileV8 = ""

        have_applied_layout = False

        sql_done_split = False
        sql_changed_columns = False
        sql_newquery = False

        sql_part1 = ""
        sql_part2 = ""
        sql_part3 = ""
        sql_where = ""

        added_keycol = False
        allow_update = False

        sortcoltype = ""

        update_sql = ""

        srn = False '   single record notification

        ind_num = 0
        got_colinfo = False

        slotno = 0

        got_auto_cols = False
        auto_col_list = ""

        save_leftpos = 0
        has_pending_changes = False
        basemsg = ""


        ' intialize "key" table variables
        key_is_unique = False

        toollist = ""
        default_toollist = ""
        toolbar_id = ""

        showcaption = 0

        sgRangeColPos = 0
        sgRangeRowPos = 0
        do_not_delete = False

        ' V9.4.3 moved grid setup here to enable gridselection object to be setup for
        ' do_bgcalc_range_sets_xggrid (used during load).
        Call grid_setup_xg(xgData, True, True, opt.stylesheet_name.value)
        Call grid_setup_xg(xgRel, True, True, opt.stylesheet_name.value)
        xgData.BorderStyle = Windows.Forms.BorderStyle.None
        xgRel.BorderStyle = Windows.Forms.BorderStyle.None

        '  Default column manager key column to allow reordering
        ColumnManagerRow1.AllowColumnReorder = True

        GridNumbers()

        ' The selection objects are created only after both grids are set up, and each is bound to
        ' its own grid.
        gridsel = New GridSelection(True)

        ' setup gridselection object
        gridsel.SetGrid(xgData)
        gridselRel = New GridSelection(True)
        gridselRel.SetGrid(xgRel)

        ' need to load help and status caption and proper toolbar
        loading_form = False

    End Sub


    Private Function gen_changes(ByRef rk As Integer, ByRef uptype As String, ByRef count_sql As String) As String
        ' generate sql to update database from changes made

        'Getting rid of this stuff now
        Return ""

    End Function

    Private Function gen_changes_xg_unused(ByRef rk As Integer, ByRef uptype As String, ByRef count_sql As String) As String
        ' generate sql to update database from changes made

        Return ""

    End Function
    ''' <summary>
    ''' Builds one statement for dr from the first character of uptype: "u" gives UPDATE, "d" gives
    ''' DELETE, "i" gives INSERT. Any other character gives "". The match is case-sensitive. An
    ''' empty uptype fails in Substring, shows an error and returns "".
    ''' </summary>
    Private Function gen_changes_xg(ByRef dr As Xceed.Grid.DataRow, ByRef uptype As String, ByRef count_sql As String) As String
        Dim ret_sql As Boolean

        ' generate sql to update database from changes made
        Dim s As String
        Dim ut As String
        Dim i As Short
        Dim cval As String
        Dim cname As String
        Dim ctype_Renamed As Short
        Dim clen As Integer
        Dim lit_val As String
        Dim newval As String
        Dim oldval As String
        Dim notauto As Boolean

        Try

            s = "" : gen_changes_xg = s

            newval = ""
            oldval = ""

            ut = uptype.Substring(0, 1)

            Select Case ut

                Case "u"
                    ' updating existing row

                    If Not dr Is Nothing Then  ' update current row
                        For i = 0 To CShort(xgData.Columns.Count - 1)
                            ' Cells with no ParentGrid are skipped.
                            If Not dr.Cells(i).ParentGrid Is Nothing Then
                                ' The cell Tag holds the original value and Value holds the edited
                                ' one. Only columns whose string forms differ go into SET; for
                                ' example, Tag 5 and Value 7 give "col=7".
                                oldval = CellValueToString(dr.Cells(i).Tag)
                                newval = CellValueToString(dr.Cells(i).Value)

                                If newval <> oldval Then
                                    cname = xgData.Columns(i).Title
                                    If Len(s) > 0 Then s = s & ", "
                                    s = s & gen_upd(cname, newval)
                                End If
                            End If

                        Next

                    Else
                        ' s stays empty after this, so the function returns "" and count_sql is
                        ' left unchanged.
                        MsgBox("Cannot determine row")
                    End If


                    If s = "" Then
                        gen_changes_xg = ""
                        Exit Select
                    End If

                    ' The row's Tag must already hold the WHERE condition text; the same text is
                    ' used for count_sql below.
                    gen_changes_xg = "UPDATE " & Me.qinfo_Renamed.tab1_quoted & " SET " & s & " WHERE " & CType(dr, GridElement).Tag

                    ret_sql = True

                Case "d"

                    If (dr IsNot Nothing) Then
                        gen_changes_xg = "DELETE FROM " & Me.qinfo_Renamed.tab1_quoted & " WHERE " & CType(dr, GridElement).Tag
                        ret_sql = True
                    End If

                Case "i"
                    ' construct INSERT statement using original
                    ' column order so that columns added to the
                    ' query that have defaults set can be handled
                    ' properly.

                    Dim sQLCols As Short = 0
                    s = "INSERT INTO " & Me.qinfo_Renamed.tab1_quoted & "("
                    For i = 0 To CShort(xgData.Columns.Count - 1)
                        ' Without InsertPasteRows, values come from InsertionRow1 and only
                        ' non-Nothing cells are used. With it, values come from dr and every cell
                        ' except those showing "(auto)" is used.
                        If Not Me.InsertPasteRows Then
                            ' Adding row...
                            If (InsertionRow1 IsNot Nothing) Then
                                If InsertionRow1.Cells(i).Value IsNot Nothing Then
                                    s = s & format_col_name(db, (xgData.Columns(i).Title), False, False) & ", "
                                    sQLCols += 1
                                Else
                                    ' ignore
                                End If
                            End If
                        Else
                            ' inserting new rows or pasting rows from above - the entire
                            ' row is written to database.  Only columns containing data and
                            ' that are not read-only (to prevent new columns added through formulas
                            ' from being attempted to be written).
                            If dr Is Nothing Then
                                ' In paste mode with no row, the function returns the "" assigned
                                ' at the start.
                                Exit Function
                            Else
                                If dr.Cells(i).Value Is Nothing Then
                                    notauto = (dr.Cells(i).NullText <> "(auto)")
                                Else
                                    notauto = (dr.Cells(i).Value.ToString <> "(auto)")
                                End If
                                If notauto Then
                                    s = s & format_col_name(db, (xgData.Columns(i).Title), False, False) & ", "
                                    sQLCols += 1
                                End If
                            End If

                        End If
                    Next i

                    ' Last column removal
                    ' Removes final comma and space character from the SQL statement.
                    If Len(s) > 5 Then s = Mid(s, 1, Len(s) - 2)

                    ' If no column was added, the list is empty at this point; sQLCols being 0
                    ' later discards the statement.
                    s = s & ") VALUES ("

                    For i = 0 To CShort(xgData.Columns.Count - 1)


                        If Not Me.InsertPasteRows Then

                            If (InsertionRow1 IsNot Nothing) Then
                                If InsertionRow1.Cells(i).Value IsNot Nothing Then

                                    ' Dates are formatted with the database's dformat and quoted
                                    ' directly, without going through format_literal.
                                    If TypeOf InsertionRow1.Cells(i).Value Is DateTime Then
                                        cval = DirectCast(InsertionRow1.Cells(i).Value, DateTime).ToString(db.dformat)
                                        cval = "'" & cval & "'"
                                    Else
                                        ctype_Renamed = Me.getcoltype_xg(xgData.Columns(i).Index)
                                        clen = Me.getcollen_xg(xgData.Columns(i).Index)

                                        If InsertionRow1.Cells(i).Value IsNot Nothing Then
                                            lit_val = InsertionRow1.Cells(i).Value.ToString
                                        Else
                                            lit_val = "NULL"
                                        End If
                                        cval = do_disp_nondisp(lit_val, ctype_Renamed, clen, db)
                                        cval = format_literal(db, cval, ctype_Renamed, 0, False, False, False, "", False)
                                    End If


                                    s = s & cval & ", "
                                Else
                                    ' ignore
                                End If
                            End If
                        Else
                            ' inserting new rows or pasting rows from above - the entire
                            ' row is written to database.  Only columns containing data and
                            ' that are not read-only (to prevent new columns added through formulas
                            ' from being attempted to be written).

                            If dr.Cells(i).Value Is Nothing Then
                                ' This test must match the one in the column-list loop above, so
                                ' the number of values equals the number of columns.
                                notauto = (dr.Cells(i).NullText <> "(auto)")
                            Else
                                notauto = (dr.Cells(i).Value.ToString <> "(auto)")
                            End If

                            If notauto Then
                                ' get column type and precision

                                ctype_Renamed = Me.getcoltype_xg(xgData.Columns(i).Index)
                                clen = Me.getcollen_xg(xgData.Columns(i).Index)

                                lit_val = CStr(dr.Cells(i).Value)

                                ' For this database type and column type, the value goes through
                                ' format_date_todate instead of format_literal. gen_upd applies
                                ' the same rule.
                                If db.aqt_type = "O" And ctype_Renamed = 11 Then
                                    cval = format_date_todate(db, lit_val, True)
                                Else
                                    cval = do_disp_nondisp(lit_val, ctype_Renamed, clen, db)
                                    cval = format_literal(db, cval, ctype_Renamed, 0, False, False, False, "", False)
                                End If

                                s = s & cval & ", "

                            End If
                        End If

                    Next i

                    ' Last column removal
                    If Len(s) > 5 Then s = Mid(s, 1, Len(s) - 2)

                    s = s & ")"

                    If (sQLCols > 0) Then
                        gen_changes_xg = s
                    Else ' no columns to insert.
                        gen_changes_xg = ""

                    End If

            End Select

            ' Set only when an UPDATE or DELETE was produced. If building it fails, the statement
            ' already assigned is still returned and count_sql is left unchanged.
            If ret_sql Then count_sql = "select count(*) from " & Me.qinfo_Renamed.tab1_quoted & " WHERE " & CType(dr, GridElement).Tag

        Catch ex As Exception
            err_msg_simple("dbadata > gen_changes_xg: ", ex.Message)
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Joins one condition per key column, key_column(1) to key_column(ind_num), with " AND ".
    ''' Columns without aqtcolinfo are skipped. An ind_num of 0, or an error, gives "". For two keys
    ''' the result is "ID = &lt;literal&gt; AND NAME = &lt;literal&gt;".
    ''' </summary>
    Private Function gen_where(ByRef dr As Xceed.Grid.DataRow) As String
        ' generate WHERE clause to use for updates based on key columns

        Dim s As String
        Dim cname As String
        Dim i As Short
        Dim ctype_Renamed As Short
        Dim cval As String
        Dim lit_val As String
        Dim clen As Integer
        Dim cinfo As aqtcolinfo
        Dim kc As Column
        Dim istart As Short

        Try

            s = ""

            ' for each element of key
            istart = ind_num

            For i = 1 To istart
                kc = key_column(i)
                If Not (TypeOf kc.Tag Is aqtcolinfo) Then Continue For

                cinfo = CType(kc.Tag, aqtcolinfo)

                ctype_Renamed = cinfo.coltype
                clen = cinfo.colprec
                lit_val = ""

                If TypeOf CType(dr, CellRow).Cells(kc.Index).Value Is DateTime Then
                    cval = CType(CType(dr, CellRow).Cells(kc.Index).Value, DateTime).ToString(db.dformat)
                    lit_val = cval
                    cval = "'" & cval & "'"
                Else
                    ' lit_val stays "" on the null path, and isnullstring below decides
                    ' the form from lit_val.
                    If CType(dr, CellRow).Cells(kc.Index).Value Is Nothing Then
                        cval = "NULL"
                    Else
                        lit_val = CType(dr, CellRow).Cells(kc.Index).Value.ToString
                        cval = do_disp_nondisp(lit_val, ctype_Renamed, clen, db)
                        cval = format_literal(db, cval, ctype_Renamed, 0, False, False, False, "", False)

                    End If
                End If

                If Len(s) > 0 Then s = s & " AND "

                cname = format_col_name(db, cinfo.colname, False, False)

                ' 9.1.92 fix to allow equality matching of RID() values in WHERE clause
                If db.db2type Then
                    If cname.ToUpper = "RID" Then
                        cname = "RID(" & qinfo_Renamed.tab1_quoted & ")"
                    End If
                End If

                ' v92 CR1400 - support "IS NULL" constraint if value is null
                If isnullstring(lit_val) Then
                    ' blank or 0 represents null constant value
                    s = s & cname & " is null "
                Else
                    s = s & cname & " = " & cval
                End If

            Next i

            gen_where = s

        Catch ex As Exception
            err_msg_simple("dbadata > gen_where: ", ex.Message)
            gen_where = ""
            Exit Function
        End Try

    End Function
    Private Function gen_upd(ByRef colkey As String, ByRef val_Renamed As String) As String
        ' set passed column to passed value for an update

        Dim lval As String
        Dim ctype_Renamed As Short, clen As Integer, c As Integer

        Dim cname As String

        ' val_Renamed is ByRef, so the caller's variable is also changed to "NULL".
        If val_Renamed Is Nothing Or val_Renamed = "aqtnull" Then val_Renamed = "NULL"
        ' set up and run update sql with specified values
        c = Me.xgData.Columns(colkey).Index
        ctype_Renamed = Me.getcoltype_xg(c)
        clen = Me.getcollen_xg(c)

        ' For a date field, format the date literal for the database
        If db.aqt_type = "O" And ctype_Renamed = 11 Then
            lval = format_date_todate(db, val_Renamed, True)
        Else
            lval = do_disp_nondisp(val_Renamed, ctype_Renamed, clen, db)
            lval = format_literal(db, lval, ctype_Renamed, 0, False, False, False, "", False)
        End If

        cname = format_col_name(db, Me.xgData.Columns(colkey).Title, False, False)

        ' The result is "name=literal" with no spaces; the caller joins these with ", ".
        gen_upd = cname & "=" & lval

    End Function
    ''' <summary>
    ''' Builds auto_col_list as ";name;" pieces; for example, ID and SEQ give ";ID;;SEQ;".
    ''' got_auto_cols is set even when db is Nothing, and the list is then left empty.
    ''' </summary>
    Private Sub get_auto_cols_xg()
        ' determine columns in result set that obtained a sequential auto-number value

        Dim cname As String
        Dim i As Short, n As Short
        Dim ctype_Renamed As String
        Dim ct As column_type
        Dim cinfo As aqtcolinfo

        got_auto_cols = True

        auto_col_list = ""

        If db Is Nothing Then Exit Sub

        n = xgData.Columns.Count - 1
        For i = 0 To n

            If Not TypeOf xgData.Columns(i).Tag Is aqtcolinfo Then
                cinfo = Nothing
                cname = ""
            Else
                cinfo = CType(xgData.Columns(i).Tag, aqtcolinfo)
                cname = CType(xgData.Columns(i).Tag, aqtcolinfo).colname
            End If

            ' The row-id column is matched by title, ignoring case, but is added by cname. cname
            ' is "" when the Tag is not aqtcolinfo, which adds ";;".
            If StrComp(db.RowID_Name, xgData.Columns(i).Title, vbTextCompare) = 0 Then
                ' Handles Oracle rowid special case

                ' need colname (not title) for coltype comparison in handle_one_code section

                auto_col_list = auto_col_list & ";" & cname & ";"
            Else
                colno = get_col_number_in_table(get_actual_colname(db, xgData, cinfo), i, "")
                ' colno is a form field set by the lookup; 0 means the column is not in the table
                ' info and is skipped.
                If Me.colno <= 0 Then Continue For

                ct = tabinfo(slotno).cols.Item(colno)

                If ct.autoval Then
                    ' put in in quotes so it won't match other columns
                    auto_col_list = auto_col_list & ";" & cname & ";"
                Else
                    ' can do generically
                    ctype_Renamed = UCase(ct.type)

                    ' UCase makes the match case-insensitive. COUNTER and SERIAL must match
                    ' exactly; IDENTITY may appear anywhere, as in "INT IDENTITY".
                    If ctype_Renamed = "COUNTER" Or ctype_Renamed = "SERIAL" Or InStr(1, ctype_Renamed, "IDENTITY", vbTextCompare) > 0 Then   ' specific to SQL Server
                        ' Marks the cached column as auto so that later calls take the branch
                        ' above.
                        ct.autoval = True
                        auto_col_list = auto_col_list & ";" & cname & ";"
                    End If
                End If
            End If

        Next i

        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns the table column number for cname, or 0 when there is no db, no table, no column
    ''' info, no match or an error.
    ''' </summary>
    Private Function get_col_number_in_table(ByRef cname As String, ByRef cno As Short, Optional ByRef Tname As String = "") As Short
        ' get the column number in the underlying table given
        ' the column number in the return set

        Dim tab As String
        Dim ct As column_type

        On Error GoTo err_renamed

        tab = ""

        get_col_number_in_table = 0

        ' if table name not passed, use table selected by pick tables (the lone table in singletable queries)
        If Tname = "" Then Tname = qinfo_Renamed.tab1_quoted


        If (db Is Nothing) Then Exit Function

        If Me.slotno > 0 Then tab = tabinfo(slotno).tname
        ' Column info is fetched only the first time or when the table differs from the cached
        ' slot's table; otherwise slotno is reused.
        If Not Me.got_colinfo Or tab <> Tname Then
            ' column information has not been obtained yet, or different table
            If Tname = "" Then Exit Function
            Me.got_colinfo = True

            ' Get column information but not after update (a.k.a "transparent refresh") because this subroutine
            ' could get invoked (via call to get_col_number_in_table()) while transparent refresh logic is still
            ' active.  In this case, we do not want to return different column numbers.

            slotno = get_colinfo(db, Tname, "", "", "", "", "", ToolStripStatusLabel1, Nothing, False, False, False, "", Me.abortbutton, False, "T", True, "", False)
            If slotno > 0 And db.aqt_type = "Y" Then
                ' get MySQL auto_increment info
                Call get_colinfo_mysql(db, Tname, slotno, ToolStripStatusLabel1, Nothing, abortbutton)
            End If
        End If

        If slotno = 0 Then Exit Function

        ' The slot at position cno is checked first; if the name differs, the full scan below is
        ' used.
        If cno > 0 And cno <= tabinfo(slotno).cols.Count Then
            ' try guess
            ct = New column_type(db)
            ct = CType(tabinfo(slotno).cols(cno), column_type)
            If StrComp(ct.Name, cname, vbTextCompare) = 0 Then
                ' got it on the first try
                Return cno
            End If
        End If

        ' had to search
        For Each ct In tabinfo(slotno).cols
            ' Returns the column's own colno, not its position in the loop.
            If StrComp(ct.Name, cname, vbTextCompare) = 0 Then Return ct.colno
        Next ct

        Exit Function

err_renamed:
        err_msg_simple("get_col_number", Err.Description)
        get_col_number_in_table = 0

    End Function
    ''' <summary>
    ''' Returns the grid Index of the first column whose aqtcolinfo name matches, ignoring case, or
    ''' -1 with coltype 0 when none does.
    ''' </summary>
    Private Function get_col_number_in_query(ByRef cname As String, ByRef coltype As Short) As Short
        ' get the column number within the current query given the name,
        ' and return the column type as well

        Dim this_col_num As Short
        Dim cinfo As aqtcolinfo
        Dim gc As Xceed.Grid.Column

        On Error GoTo err_renamed


        this_col_num = -1
        coltype = 0

        For Each gc In xgData.Columns
            If TypeOf gc.Tag Is aqtcolinfo Then
                cinfo = CType(gc.Tag, aqtcolinfo)
                If StrComp(cinfo.colname, cname, vbTextCompare) = 0 Then
                    ' This is the one
                    this_col_num = gc.Index
                    coltype = cinfo.coltype
                    Exit For
                End If
            End If


        Next gc

        Return this_col_num

err_renamed:
        err_msg_debug("get_col_number_in_query", Err.Description)

    End Function
    Private Function get_rowno() As Integer
        ' returns row number in query results of selected row

        On Error Resume Next

        ' This is the index in DataRows, not the sorted display position; errors are ignored.
        Return xgData.DataRows.IndexOf(xgData.CurrentRow)

    End Function


    ' grid cell data types adapted for XGGrid
    Private Function getcoltype_xg(ByRef gridcolnum As Short) As Short
        ' Get the data type of the passed column

        If TypeOf xgData.Columns.Item(gridcolnum).Tag Is aqtcolinfo Then
            ' A column without aqtcolinfo gets type 0, which callers pass on to format_literal and
            ' do_disp_nondisp.
            Dim aqc As aqtcolinfo = xgData.Columns.Item(gridcolnum).Tag
            getcoltype_xg = aqc.coltype
        Else
            getcoltype_xg = 0
        End If

    End Function
    Private Function getcollen_xg(ByRef gridcolnum As Short) As Integer
        ' Get the underlying column length for the passed column.

        If TypeOf xgData.Columns.Item(gridcolnum).Tag Is aqtcolinfo Then
            Dim aqc As aqtcolinfo = xgData.Columns.Item(gridcolnum).Tag
            getcollen_xg = aqc.colprec
        Else
            getcollen_xg = 0
        End If

    End Function

End Class
