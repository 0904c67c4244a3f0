Option Strict Off
Option Explicit On

Friend Class dbafind
    Private f As dbatab 'form that called me (if dbaview)
    Public db As AQTDatabase
    Public dbsactive As Boolean
    Private displaying_favorites As Boolean
    Private tab_creator As String 'creator to used as search criteria (from a schema view)
    Private lastxg As Xceed.Grid.GridControl 'most recently created XG used for display
    Private lasttab As TabPage
    Private DoNotFilter As Boolean
    Private last_query_caption As String
    Private last_button_caption As String
    Private current_xg As Xceed.Grid.GridControl 'xg displayed in current tab
    Private current_grdSel As GridSelection
    Private dbafind_dbadata As dbadata 'we try to reuse the same window everytime a xg needs to be copied
    Public dbarow_Window As dbarownew
    Private colClick As Boolean = False
    Private original_case() As String = New String(5) {}
    Private pause As Boolean ' flag to control search pause/resume

    Private Sub dbafind_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Short

        Try
            'Reset the datafind_changecase (back to original setting) when form closed
            If db.db_group.datafind_changecase IsNot Nothing Then
                ' original_case holds indexes 0 to 5, and the loops start at 1, so up to five case
                ' settings are kept. An empty slot was never captured and is left alone.
                For i = 1 To db.db_group.datafind_changecase.Count
                    If Not original_case(i) = "" Then
                        set_session_case(db.db_group.datafind_changecase(i), original_case(i))
                    End If
                Next
            End If
            ' The 3 and 34 are the same pair passed to window_setpos_simple in dbafind_Load.
            window_savepos_simple(Me, 3, 34, False, 0, 0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dbafind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            initialise_form(Me, False)
            window_setpos_simple(Me, 3, 34, "FindData", False, True, 0, 0, 0, 0, False)

            txtsearch.Focus()
        Catch ex As Exception
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    'Function: setup_grid
    'Description: Setup search results grid
    '----------------------------------------------------------------------------------
    Private Sub setup_grid()
        Dim last_visible_col As Short
        Dim first_visible_col As Integer
        Dim tabtype As String
        Dim filter_ALL As Boolean
        Dim filter_rows As Boolean
        Dim first_current_row As Integer

        Try
            'Get first and last visible columns
            last_visible_col = f.getxgtab.Columns.Count - 1
            first_visible_col = last_visible_col + 1
            If first_visible_col > 1 Then
                If Not f.getxgtab.Columns(first_visible_col - 1).Visible Then
                    first_visible_col = first_visible_col - 1
                End If
            End If

            'Set up the grid
            grid_setup_xg(xgtables, True, True, "simple")
            ' Cells in use: 0 is the tick box, 1 the name (Tag marks searched), 2 the type, 3 "n
            ' of m" (Tag holds the column records), 4 the row count (Tag holds the search SQL) and
            ' 5 the result text. The row Tag holds the result tab.
            grid_setcols_xg(xgtables, "Select,Name,Type,Cols Searched,Rows Found,Result", "40,200,60,100,100,200", False, "b,s,s,s,n,s", "t,t,t,t,t,t", "f,t,t,t,t,t", True, "", False, "")
            xgtables.RowSelectorPane.Visible = True
            Me.Text = "Find text " & IIf(tab_creator <> "", " in schema " & tab_creator, "") & " - " & db.Name

            'Copy the data from dbatab grid
            first_current_row = -1
            filter_ALL = opt.DoNotUseFilter.value
            filter_rows = True
            For Each dr As Xceed.Grid.DataRow In f.getxgtab.GetSortedDataRows(True)
                tabtype = dr.Tag
                ' With DoNotUseFilter set, rows hidden in the source grid are not copied at all.
                ' The filter box is then disabled once any row was dropped.
                If filter_ALL And dr.Visible = False Then
                    filter_rows = False
                    Continue For
                End If
                '------------------------------------------------------------------------
                'Based on the type, get the name
                '------------------------------------------------------------------------
                Dim typedesc As String
                ' "T" and "V" have fixed names. "Z" takes its name from the source grid's second
                ' cell. Any other code that is not a table type gets no name, and the row is not
                ' copied.
                Select Case tabtype
                    Case "T"
                        typedesc = "TABLE"
                    Case "V"
                        typedesc = "VIEW"
                    Case "Z"
                        typedesc = dr.Cells(1).Value
                    Case Else
                        typedesc = ""
                        If is_tabletype(tabtype) Then
                            typedesc = get_objname(db.db_group, tabtype)
                            'Just use the objname if the type is not defined
                            If typedesc = "" Then typedesc = tabtype
                        End If
                End Select
                If typedesc <> "" Then
                    With xgtables.DataRows.AddNew
                        .Cells(1).Value = dr.Cells(0).Value.ToString.Trim
                        .Cells(2).Value = typedesc
                        ' The row that is current in the source grid is ticked and made current
                        ' here.
                        If dr.IsCurrent Then
                            .Cells(0).Value = True
                            first_current_row = .Index
                        Else
                            .Cells(0).Value = False
                        End If
                        .Visible = dr.Visible
                        .EndEdit()
                    End With
                End If
            Next
            'Make the grid work like Excel (one click edit)
            xgtables.SingleClickEdit = True
            If Not first_current_row = -1 Then
                xgtables.CurrentRow = xgtables.DataRows(first_current_row)
                If xgtables.CurrentRow.Visible Then
                    xgtables.CurrentRow.BringIntoView()
                End If
            End If
            'filter only if there were rows not visible
            txtfilter.Enabled = filter_rows
        Catch ex As Exception
            err_msg_simple("setup_grid", ex, "")
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    'Function: setvars
    'Description: called from dbatab to set the tables that are showing and enable the find
    'Last Updated: 16/04/05
    '   New sub
    'Modification history:
    'AM2010255 12/03/2010 Filter should not reset when doing a new search
    '   Reset filter back to original value and if there is a filter in place then
    '       make sure that a find is only done against tables that are visible in the datagrid
    '   & when a filter is applied it clears the Button and hides the label text
    '----------------------------------------------------------------------------------
    Public Sub setvars(ByVal frm As dbatab, ByVal indb As AQTDatabase, ByVal disp_fav As Boolean, ByVal creator As String, ByVal filter As String)
        Dim datatypes As Collection
        Dim s As String

        f = frm
        db = indb
        displaying_favorites = disp_fav
        tab_creator = creator
        setup_grid()
        finddata_filename = opt.defdir.value & "\findtext.txt"
        ' DoNotFilter stops txtfilter_TextChanged from filtering while the passed filter text is
        ' put back.
        DoNotFilter = True
        txtfilter.Text = filter
        DoNotFilter = False
        FilterReset(txtfilter, "Filter objects")
        dbsactive = True
        Me.Panel1.Height = 50

        'Get the searchtypes for all columns and populate the list
        datatypes = New Collection
        For Each dt As AQTDBGroup.datafind_column_type In db.db_group.datafind_types
            ' Search types are de-duplicated case-insensitively, keeping the first spelling and
            ' its order.
            For Each item As String In datatypes
                If StrComp(item, dt.searchtype, CompareMethod.Text) = 0 Then GoTo NextType
            Next
            datatypes.Add(dt.searchtype)
NextType:
        Next
        Me.comsearchtype.Items.Clear()
        For Each s In datatypes
            Me.comsearchtype.Items.Add(s)
        Next
        ' db_group.datafind_types needs at least one entry, since SelectedIndex = 0 on an empty
        ' list throws and setvars has no handler. Selecting here fills lsttypes before the saved
        ' search type is applied.
        Me.comsearchtype.SelectedIndex = 0
        'Load the search values from the saved file.
        If datafindopt Is Nothing Then datafindopt = New datafindoptions
        set_windowvalues_from_options()
        ' The extra value panel opens only when a saved extra value was restored.
        ShowMore(Me.txts1.Text <> "" Or Me.txts2.Text <> "" Or Me.txts3.Text <> "")
        ' This removes tabs from any earlier call and resets every table row.
        ClearResults()
        Me.btnpause.Text = "Pause"
        Me.txtsearch.Focus()
    End Sub

    '----------------------------------------------------------------------------------
    'Function: Load_SearchTypes
    'Description: Populate the search list for the datatypes (using the datafind_types)
    'Updates 13/01/05
    '   Move Type into text field and remove number for multi type defs
    'Updates 02/06/06
    '   set column datatypes from group syytem tables
    'NOTE: not used at present
    '----------------------------------------------------------------------------------
    Private Sub Load_SearchTypes()
        Dim checked As Boolean
        Try

            Me.lsttypes.Items.Clear()
            For Each dt As AQTDBGroup.datafind_column_type In db.db_group.datafind_types
                checked = dt.displayname.ToLower.StartsWith("char")
                lsttypes.Items.Add(dt, checked)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub comsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsearch.Click
        SearchTables(False)
    End Sub

    ' Select tables from the list to be searched.  This function is also called to resume a search
    ' that was paused.
    ' If do_resume is true, ignore those tables that were searched already when resuming a search
    Private Sub SearchTables(ByVal do_resume As Boolean)
        Dim dr As Xceed.Grid.DataRow = Nothing
        Dim num_findrows As Integer
        Dim num_searched As Integer
        Dim max_findrows As Integer
        Dim this_findrows As Integer = Nothing
        Dim errorstate As Short = Nothing
        Dim eMsg As String
        Dim cols_searched As Collection = Nothing
        Dim maxcols_searched As Short = Nothing
        Dim fullname As String
        Dim search_sql As String
        Dim tables_searched As Collection = Nothing
        Dim endstate As String

        Try
            If Not check_dbs() Then Exit Sub

            ' A resume never clears results, whatever the checkbox says.
            If Me.chkclear.Checked And Not do_resume Then ClearResults()
            num_searched = 0
            num_findrows = 0

            ' Initialize - set pause flag to false before starting the search
            set_options_from_windowvalues()
            ' set_options_from_windowvalues also runs on resume, so changes made while paused
            ' apply to the remaining tables.
            pause = False
            abort = False
            max_findrows = 0
            Me.btnpause.Enabled = True

            'Search
            endstate = "completed"
            cols_searched = Nothing
            btnpause.Text = "Pause"
            If Not do_resume Then
                For Each dr In xgtables.DataRows
                    dr.Cells(1).Tag = False
                Next
            End If

            ' Get selected rows 
            tables_searched = GridGetSelected(xgtables, do_resume)
            ' Cells(1).Tag is True once a row has been searched in this run. It is cleared only on
            ' a fresh search, so a resume keeps the flags from the earlier pass.
            For Each dr In tables_searched
                ' Pause and abort are only checked between tables. A query already running
                ' completes, or is cancelled through AbortQuery.
                If pause Then
                    endstate = "paused"
                    Exit For
                End If
                If abort Then
                    'exit if aborted
                    endstate = "aborted"
                    Exit For
                End If
                num_searched = num_searched + 1
                reset_row(dr)
                flag1 = False
                Dim creator As String = ""
                Dim tname As String = CType(dr.Cells(1).Value, String)
                ' Favourite names carry their own creator and are split here. Otherwise the
                ' creator comes from the schema view, and it is left out of the full name when the
                ' dbms has no owner concept.
                If displaying_favorites Then
                    fullname = tname
                    split_tabname(db, fullname, creator, tname, False, "", "")
                Else
                    creator = tab_creator
                    If db.dbms_owner = "" Then
                        fullname = get_tabname(db, "", tname, True, "", False, True, "")
                    Else
                        fullname = get_tabname(db, creator, tname, True, "", False, True, "")
                    End If
                End If
                Me.statmain.Text = "Searching (" & CType(num_searched, String) & " of " & CType(tables_searched.Count, String) & ") " & fullname
                search_sql = ""
                dr.Cells(5).Value = "Searching...."
                dr.Cells(5).BackColor = Drawing.Color.LightGreen
                'If we are paused its because we want to see what's happened so far.
                'We bring the new table just searched into view so the users is aware
                'there was activity.
                dr.BringIntoView()
                ' DoEvents is what lets Pause, Abort and other clicks be handled while this loop
                ' runs.
                DoEvents()
                eMsg = SearchTable(creator, tname, fullname, datafindopt, dr, this_findrows, errorstate, maxcols_searched, cols_searched, search_sql)
                ' Both counts are per column per search value, as built in GenSearchSQL. With 2
                ' values and 4 of 10 columns searchable this shows "8 of 20".
                dr.Cells(3).Value = maxcols_searched.ToString & " of " & cols_searched.Count.ToString
                dr.Cells(3).Tag = cols_searched
                ' The search SQL in Cells(4).Tag is what enables the Show SQL and Show Columns
                ' menus for the row, through set_menu_enabled.
                dr.Cells(4).Tag = search_sql
                ' Rows Found stays Nothing until a table is searched. menshowsearch and menshow
                ' rely on that, and reset_row restores it.
                dr.Cells(4).Value = CDec(this_findrows)
                If this_findrows > 0 Then
                    dr.Cells(4).BackColor = Drawing.Color.LightGreen
                    max_findrows = max_findrows + 1
                End If
                Select Case errorstate
                    Case 0 'no error
                        dr.Cells(5).ResetBackColor()
                    Case 1 'warning
                        dr.Cells(5).BackColor = Drawing.Color.Yellow
                    Case 2 'Error
                        dr.Cells(5).BackColor = Drawing.Color.LightPink
                End Select
                dr.Cells(5).Value = Replace(eMsg, vbCrLf, " ")
                ' num_findrows counts tables finished. max_findrows counts tables that returned at
                ' least one row. The status line reports both.
                num_findrows = num_findrows + 1
                dr.Cells(1).Tag = True
                dr.BringIntoView()
                DoEvents()
            Next dr

            set_menu_enabled(xgtables.CurrentRow)

            ' num_searched is raised before each table runs, so 0 means no row was selected.
            If num_searched = 0 Then
                Me.statmain.Text = "Note: no tables were selected"
            Else
                Me.statmain.Text = "Search " + endstate + ". " + _
                format_word("table", num_findrows, False) + " searched. " + _
                "Rows were found in " + _
                format_word("table", max_findrows, False).ToLower
            End If

            ' Show/hide resume and abort button depending upon the search state
            Me.statmsg.Text = ""
            If pause Then
                Me.btnpause.Text = "Resume"
            Else
                Me.btnpause.Text = "Pause"
            End If

        Catch ex As Exception
            ' An exception ends the loop. Its message goes into the Result cell of the row being
            ' searched.
            If Not dr Is Nothing Then dr.Cells(5).Value = ex.Message
        End Try
        ' After a pause the button stays enabled with the text "Resume". Otherwise it is disabled
        ' until the next search.
        If Not pause Then Me.btnpause.Enabled = False
    End Sub

    '--------------------------------------------------------------------------------------------
    'Function:	SearchTable
    'Description:	Search the given table
    'Returns 	Result string
    '--------------------------------------------------------------------------------------------
    Private Function SearchTable(ByVal Creator As String, ByVal Tname As String, ByVal FullName As String, _
    ByVal fopt As datafindoptions, ByVal dr As Xceed.Grid.DataRow, ByRef numrows As Integer, _
    ByRef errorstate As Short, ByRef numcolssearched As Short, ByRef cols_searched As Collection, _
    ByRef search_sql As String) As String
        Dim flag1 As Boolean
        Dim num_rows As Integer
        Dim Q As aqtquery
        Dim QR As AQTQueryReq

        Try
            stat.Text = "Searching " & FullName
            Dim casewarning As String = ""
            errorstate = 0
            numrows = 0

            numcolssearched = 0

            search_sql = GenSearchSQL(Creator, Tname, FullName, fopt, numcolssearched, casewarning, cols_searched)

            ' With no searchable columns no SQL is run, and errorstate stays 0.
            If numcolssearched = 0 Then 'no columns to search - no sql generated
                SearchTable = "Table has no searchable columns"
                Exit Function
            End If

            QR = New AQTQueryReq
            QR.find_window = Me
            Dim sqlmsg As String = ""
            'Search the Column
            do_sql_new(db, search_sql, opt.maxrows(db), opt.maxcol(db), Nothing, "S", flag1, sqlmsg, _
                num_rows, False, _
                statmsg, comabort, Q, _
                False, False, True, False, _
                True, _
                Nothing, Nothing, False, False, 1, False, 1, _
                opt.hist_inc_find(db), False, False, False, True, False, _
                False, False, Nothing, False, False, Nothing, _
                "", Nothing, Nothing, Nothing, Nothing, QR, "", Nothing)

            If Not flag1 Then
                errorstate = 2
                SearchTable = sqlmsg
                Exit Function
            End If

            ' lastxg is the grid made by get_display_grid, which the query code calls back into.
            ' It is read only after do_sql_new returns.
            numrows = Me.lastxg.DataRows.Count
            'do the highlighting - show tab if there are rows
            If numrows > 0 Then
                ' A tab is added only when rows came back, so empty result grids never get a tab.
                ' The row Tag links the table row to its tab for xgtables_CurrentRowChanged and
                ' RemoveTab.
                dr.Tag = add_tab(lastxg)
                Me.current_xg = lastxg
                ' Each value is highlighted separately, so a cell matching any of them turns
                ' yellow.
                For Each s As String In fopt.SearchString
                    HighlightRows(lastxg, s)
                Next
            Else
                dr.Tag = Nothing
            End If
            'If the Case insensitive search is set and we could'nt do one ON one or more columns then set the warning message result field
            If casewarning <> "" Then
                ' A case warning downgrades the result to errorstate 1, which SearchTables shows
                ' in yellow.
                casewarning = ". Case insensitive search could not be done for: " & casewarning
                errorstate = 1
            End If
            SearchTable = "Search found " + format_word("row", numrows, False).ToLower + casewarning
        Catch ex As Exception
            errorstate = 2
            SearchTable = ex.Message
        End Try

    End Function

    '----------------------------------------------------------------------------------
    'Function: GenSearchSQL
    'Description: This routine uses the search options to create the search for a given table
    'Returns the sql for the table passed
    'Created	16/04/2005
    'AM2010236 03/03/2010 - Create DATA FINDER TOOL
    '25/02/2016    45073   - differentiate between CHECKED/UNCHECKED Ignore case checkbox
    '                - only call set change case second time if unchecked
    '25/02/2016    45073   - change rowid search criteria to user case sensitive as string search
    '07/03/2016            - Strange that setsearchcase:fromdb is never called as set_session was never called
    '             So changing the table
    '----------------------------------------------------------------------------------
    Private Function GenSearchSQL(ByVal creator As String, ByVal tname As String, ByVal fullname As String, _
    ByVal fopt As datafindoptions, ByRef numcolssearched As Short, ByRef casewarning As String, ByRef cols_searched As Collection) As String
        Dim coln As String
        Dim g As String
        Dim col_sql As String
        Dim tbqty As Short
        Dim and_sql As String
        Dim search_isnumeric As Boolean
        Dim curval As String
        Dim curval_sq As String
        Dim colgroup As AQTDBGroup.datafind_column_type

        Try

            ' get the column information
            cols_searched = New Collection
            tbqty = get_colinfo(db, "", creator, tname, "", "", "", Nothing, Nothing, False, False, False, "", Nothing, False, "T", True, "", False)
            ' A tbqty of 0 means no column information was found for the table. The function then
            ' returns Nothing, and cols_searched is left empty.
            If (tbqty = 0) Then
                GenSearchSQL = Nothing
                Exit Function
            End If
            If tabinfo(tbqty).cols.Count = 0 Then
                GenSearchSQL = Nothing
                Exit Function
            End If
            and_sql = ""
            search_isnumeric = IsNumeric(fopt.SearchString)
            numcolssearched = 0
            casewarning = ""
            cols_searched = New Collection
            'Go through the columns, if they are one of the typeslected then add it to the search criteria
            For Each cs As String In fopt.SearchString
                ' Each search value gives one parenthesised group of per-column conditions. Its
                ' quotes are doubled first, so O'Brien becomes O''Brien inside the SQL literal.
                col_sql = ""
                'Create the insensitive and sensitive values
                curval = Replace(cs, "'", "''")
                For Each col As column_type In tabinfo(tbqty).cols
                    coln = ""
                    curval = Replace(cs, "'", "''")
                    curval_sq = col.type.ToLower
                    'Get the column type
                    colgroup = Nothing
                    ' The first data type whose list matches the column wins, and the GoTo leaves
                    ' both loops. The order of ColTypes, which is the order of the checked
                    ' lsttypes items, decides ties.
                    For Each dt As AQTDBGroup.datafind_column_type In datafindopt.ColTypes
                        For Each ct As String In dt.coltypes
                            Dim found As Boolean
                            'Does it need matching on starting characters
                            If ct.StartsWith("*") Then
                                ' A leading "*" means the rest of the entry may appear anywhere in
                                ' the column type, so "*char" matches "varchar2" and "nchar". The
                                ' rest is compared with the lower-cased type without lower-casing
                                ' the entry itself.
                                ct = Mid(ct, 2)
                                found = InStr(curval_sq, ct) > 0
                            Else : found = ct.ToLower = curval_sq
                            End If
                            If found Then
                                colgroup = dt
                                GoTo Getsearchsql
                            End If
                        Next
                    Next
                    'Can't find a type that matches
Getsearchsql:
                    ' A column of no checked type is skipped. So is a numeric-type column when the
                    ' value is not numeric. Either way it still gets a "not searched" record at
                    ' ColumnDum.
                    If colgroup Is Nothing Then GoTo ColumnDum
                    'Cant use a non numeric value on the numeric searchstring in the Type User Values file
                    If colgroup.NumericType And Not IsNumeric(curval) Then GoTo ColumnDum
                    'Get the searchstring from the datafind_sharedtypes collection with the standard replacement using column name and extra column size
                    g = format_col_name(db, col.Name, False, False)
                    'If not done a case independent search on the column, then add a warning situation
                    If fopt.CaseInsensitive And Not IsNumeric(curval) Then
                        ' A numeric value has no case, so only non-numeric values get case
                        ' handling. Columns whose type cannot be compared case-independently are
                        ' listed in casewarning instead.
                        If colgroup.CanDoCaseIndependentSearch Then
                            If db.db_group.datafind_lower <> "" Then
                                ' The column is wrapped in the group's datafind_lower template and
                                ' the value is lower-cased, so both sides compare in lower case.
                                g = Replace(db.db_group.datafind_lower, "<colname>", g)
                                curval = curval.ToLower
                            End If
                        Else
                            casewarning = concat(casewarning, g, ",")
                        End If
                    End If
                    coln = colgroup.searchstring
                    coln = Replace(coln, "<colname>", g)
                    'If ANYWHERE in the selstr there is a place marker for the column length then
                    If InStr(coln, "<collen>") > 0 Then
                        'Replace it with the column length coldets collection field.len
                        Dim tst1 As String
                        ' The <collen> placeholder gets the column length plus 2, so a length of
                        ' 10 writes 12.
                        tst1 = (col.len_Renamed + 2).ToString
                        coln = Replace(coln, "<collen>", tst1)
                    End If
                    coln = Replace(coln, "<colscale>", col.dscale)
                    'Replace the value with current value
                    coln = Replace(coln, "<value>", curval)
                    ' Within one value the columns are OR-ed, so a hit in any searchable column
                    ' qualifies the row.
                    If col_sql <> "" Then col_sql = col_sql & " or "
                    col_sql = col_sql + coln
                    ' This is counted per column per search value. Two values over 10 columns with
                    ' 4 searchable ones give 8 searched out of 20 records.
                    numcolssearched = numcolssearched + 1
ColumnDum:
                    ' Every column gets a record, searched or not. coln is cleared at the top of
                    ' the column loop, so a skipped column records searched = False.
                    Dim colmsg1 As AQTDBGroup.datafind_columns_searched = New AQTDBGroup.datafind_columns_searched
                    colmsg1.colname = col.Name
                    colmsg1.coltype = col.type
                    colmsg1.searched = coln <> ""
                    ' This is the warning list built up so far for the whole table, not just for
                    ' this column.
                    colmsg1.comments = casewarning
                    cols_searched.Add(colmsg1)
                Next
                'Add the column or criteria
                If col_sql <> "" Then
                If and_sql <> "" Then and_sql = and_sql & IIf(fopt.ORSearch, " or ", " and ")
                ' The value groups are joined by OR or AND from the radio buttons. With "abc" and
                ' "42", a char column NAME and a numeric column QTY give "(NAME cond abc) and
                ' (NAME cond 42 or QTY cond 42)", because QTY is dropped for the non-numeric
                ' "abc".
                and_sql = and_sql & "(" & col_sql & ")"
                End If
            Next
            'Put the or and (and)criteria together
            If and_sql <> "" Then
                ' The WHERE clause is appended to the base SQL held in tabinfo for this table.
                GenSearchSQL = tabinfo(tbqty).sql & " where " + and_sql
            Else : GenSearchSQL = Nothing
            End If
        Catch ex As Exception
            err_msg_simple("GenSearchSQL", ex, "")
            GenSearchSQL = Nothing
        End Try
    End Function

    Private Sub txtsearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsearch.TextChanged
        ' Only this check trims. The stored search value keeps any leading or trailing spaces, and
        ' the extra boxes alone cannot start a search.
        Me.comsearch.Enabled = Me.txtsearch.Text.Trim <> ""
    End Sub

    '----------------------------------------------------------------------------------
    'Function: get_display_grid
    'Description: This function creates a xceed grid control for the results,
    '   the tab is added later (add_tab) if rows are found. It returns the xggrid object.
    'Called from: Database.do_sql_commonstart
    'Returns: XG to display the results in
    '----------------------------------------------------------------------------------
    Public Function get_display_grid(ByVal getnew As Boolean, ByVal query_caption As String, ByVal button_caption As String, ByRef fdata As dbadata, ByVal qr As AQTQueryReq) As Xceed.Grid.GridControl
        ' Only the grid is made here, with no tab and no parent. The captions are kept for
        ' add_tab, which SearchTable calls only when rows were found.
        get_display_grid = New Xceed.Grid.GridControl
        setup_new_grid(get_display_grid)

        Me.lastxg = get_display_grid
        Me.last_query_caption = query_caption
        Me.last_button_caption = button_caption
        Grid_Add_Numbers(get_display_grid)

        get_display_grid.RowSelectorPane.Visible = False
    End Function
    Public Function get_display_grid_old(ByVal getnew As Boolean, ByVal query_caption As String, ByVal button_caption As String, ByRef fdata As dbadata, ByVal qr As AQTQueryReq) As Xceed.Grid.GridControl
        Dim newtab As TabPage
        Dim xg As Xceed.Grid.GridControl

        fdata = Nothing
        newtab = New TabPage
        newtab.Text = set_tabcontrol_button_name(button_caption)
        Me.tc.TabPages.Add(newtab)
        xg = New Xceed.Grid.GridControl
        newtab.Controls.Add(xg)
        newtab.Tag = xg
        newtab.ToolTipText = query_caption
        newtab.BorderStyle = BorderStyle.FixedSingle
        setup_new_grid(xg)
        Me.tc.SelectedTab = newtab
        get_display_grid_old = xg
        Me.lastxg = xg
        Me.lasttab = newtab
        Grid_Add_Numbers(xg)

        xg.RowSelectorPane.Visible = False
    End Function
    ''' <summary>
    ''' This must follow the get_display_grid call for the same query, since it uses the captions
    ''' stored there. The tab Tag holds the grid, and the grid Tag holds its aqtsqlgridinfo, which
    ''' SetGrid reads back.
    ''' </summary>
    Private Function add_tab(ByVal xg As Xceed.Grid.GridControl) As TabPage
        Dim newtab As TabPage
        newtab = New TabPage
        newtab.Text = set_tabcontrol_button_name(Me.last_button_caption)
        Me.tc.TabPages.Add(newtab)
        newtab.Controls.Add(xg)
        newtab.Tag = xg
        newtab.ToolTipText = last_query_caption
        newtab.BorderStyle = BorderStyle.FixedSingle
        Me.tc.SelectedTab = newtab
        add_tab = newtab
        Me.lasttab = newtab
    End Function
    '----------------------------------------------------------------------------------
    'Function: setup_new_grid
    'Description: setup a xceed grid with no search etc.
    'Called from:  get_display_grid, get_display_grid_old
    'Parameters - xg - grid to setup
    'Updates 16/04/05
    '	Make new tc, tab etc. vars, set copy xg vars up after copying in
    'AM2010255 12/03/2010 Fix problem with the select column
    '       If the grid is resorted or any key is pressed then reset the selection
    'Updates 16/12/10:   Add check if last grid clicked double click to view cell
    '----------------------------------------------------------------------------------
    Private Sub setup_new_grid(ByVal xg As Xceed.Grid.GridControl)
        Dim ColumnManagerRow1 As New Xceed.Grid.ColumnManagerRow
        Dim NewGrdSel As GridSelection
        Dim sqlref As aqtsqlgridinfo

        grid_setup_xg(xg, True, True, "simple")
        With xg
            ' All result grids share one context menu. congrid_ItemClicked calls SetGrid first, so
            ' the actions work on the grid of the selected tab.
            .ContextMenuStrip = congrid
            .Dock = DockStyle.Fill
            .BorderStyle = BorderStyle.None
            'change the default column manager row to our copy grid one (select,col name, user name)
            .FixedHeaderRows.Add(ColumnManagerRow1)
            .ScrollBars = False
        End With
        NewGrdSel = New GridSelection(False)
        sqlref = New aqtsqlgridinfo
        NewGrdSel.SetGrid(xg)
        sqlref.grdsel = NewGrdSel
        ' The grid Tag holds the aqtsqlgridinfo with this grid's own selection object. SetGrid,
        ' CopyToDataDisplayWindow, RefreshGrid and statmsg_Click all expect this type there.
        xg.Tag = sqlref

        AddHandler xg.SortedColumnsChanged, AddressOf xg_SortedColumnsChanged
        AddHandler xg.CurrentCellChanged, AddressOf xg_CurrentCellChanged

        AddHandler xg.MouseDoubleClick, AddressOf xg_MouseDoubleClick
    End Sub
    '----------------------------------------------------------------------------------
    'Function: SelAllNone
    'Description: Select/ unselect all the tables in the list
    'Updates 16/04/05
    'AM2010255 12/03/2010 Find Data pulling across invisible tables
    '----------------------------------------------------------------------------------
    Private Sub SelAllNone(ByVal sel As Boolean)
        Try
            'Go for it. 
            For Each dr As Xceed.Grid.DataRow In xgtables.DataRows
                With dr
                    .Cells(0).Value = sel
                End With
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub menselA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menselA.Click
        SelAllNone(True)
    End Sub

    Private Sub menselN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menselN.Click
        SelAllNone(False)
    End Sub

    Private Sub txtfilter_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.DoubleClick
        FilterDoubleClick(txtfilter, "", "Filter objects")
    End Sub

    Private Sub txtfilter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.Enter
        FilterEnter(txtfilter, "Filter objects")
    End Sub

    Private Sub txtfilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.Leave
        FilterReset(txtfilter, "Filter objects")
    End Sub

    Private Sub txtfilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.TextChanged
        If DoNotFilter Then Exit Sub
        do_filter_xg(txtfilter.Text, xgtables, statmsg, 1, 0, "object", -1, -1, "")
    End Sub

    '----------------------------------------------------------------------------------
    'Function: HighlightRows
    'Description: Highlight the cells in the search grid with the hit string
    'Called by: searchtable
    'Updates 18/04/05
    '24/03/2017 48235 : set colheader for rownum and total rownum cells to general, to stop rotation anticlockwise
    '----------------------------------------------------------------------------------
    Private Sub HighlightRows(ByVal xgData As Xceed.Grid.GridControl, ByVal searchstring As String)
        Dim cellval As String
        Dim findpos As Integer

        For Each dr As Xceed.Grid.DataRow In xgData.DataRows
            For Each cell As Xceed.Grid.Cell In dr.Cells
                cellval = CType(cell.Value, String)
                ' The comparison is always text-insensitive, whatever the Ignore case option is.
                ' InStr on a Nothing cell value returns 0, so null cells are never highlighted.
                findpos = InStr(1, cellval, searchstring, CompareMethod.Text)
                If findpos > 0 Then
                    cell.BackColor = Drawing.Color.Yellow
                End If
            Next cell
        Next
    End Sub

    '----------------------------------------------------------------------------------
    'Function: XG tabledisplay Current row changed
    'Description: This is the event fired when the current row is changed in the xgtables
    'Updates 18/04/05
    '----------------------------------------------------------------------------------
    Private Sub xgtables_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgtables.CurrentRowChanged
        Dim dr As Xceed.Grid.DataRow
        Dim ct As TabPage

        Try
            dr = DirectCast(sender, Xceed.Grid.GridControl).CurrentRow
            If dr.Tag Is Nothing Then Exit Sub
            ct = CType(dr.Tag, TabPage)
            If ct.IsDisposed Then Exit Sub
            Me.tc.SelectedTab = ct
            set_menu_enabled(dr)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub set_menu_enabled(ByVal dr As Xceed.Grid.DataRow)
        Dim found As Boolean = False

        Try
            If Not dr Is Nothing Then
                found = dr.Cells(4).Tag IsNot Nothing
                Me.mencols.Enabled = found
                Me.mensql.Enabled = found
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Draw an 'x' beside the highlighted tab
    Private Sub tc_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tc.DrawItem
        TabControl_DrawButton(tc, e)
    End Sub

    Private Sub tc_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tc.MouseClick
        Dim tc As TabControl
        Dim Location As Point
        Dim tabrectright As Point
        Dim tabrectcenter As Point

        tc = CType(sender, TabControl)
        Location = e.Location
        tabrectright = New Point(13, 2)
        tabrectcenter = New Point(15, 5)
        Try

            ' middle button close the active tab
            If e.Button = Windows.Forms.MouseButtons.Middle Then
                ' A middle click closes the selected tab, not whichever tab is under the pointer.
                RemoveTab(tc.SelectedIndex)
                Exit Sub
            End If

            'decide to left button by checking the click inside close button or so
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Exit Sub
            End If
            Dim rect As Drawing.Rectangle = tc.GetTabRect(tc.SelectedIndex)
            ' The close mark is drawn at the right end of the tab. For a tab with Left 100 and
            ' Width 120, a click at X 205 gives 15 and closes it, while X 190 gives 30 and does
            ' nothing.
            Dim Xpos As Short = CShort(rect.Left + rect.Width - e.X)
            If Xpos < 20 Then
                RemoveTab(tc.SelectedIndex)
            ElseIf Xpos < 40 Then
            End If
        Catch ex As Exception
            err_msg_simple("tcmc", ex.Message, "")
        End Try
    End Sub

    Private Sub tc_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tc.MouseMove
        TabControl_MouseMove(tc, ToolTip1)
    End Sub

    '----------------------------------------------------------------------------------
    'Function: ClearResults
    'Description: remove all the tabs
    'Updates 18/04/05
    '----------------------------------------------------------------------------------
    Public Sub ClearResults()
        Dim i As Short
        Dim iTabCount As Short
        Try

            iTabCount = CShort(tc.TabPages.Count)
            '   Loop through tabs starting at right side tab
            For i = iTabCount To 1 Step -1
                RemoveTab(CShort(i - 1))
            Next
            For Each dr As Xceed.Grid.DataRow In xgtables.DataRows
                reset_row(dr)
            Next
        Catch ex As Exception
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    'Function: RemoveTab
    'Description: Removes a tab from the search result grid
    'Updates 18/04/05
    '   New removetab func.
    'Updates 02/08/11:    AM2011056 - ensure close tabs doesnt set the lasttab_created badly (minimises wrongly)
    'Updates 30/08/2014:  M2014180 - tab index error appearing
    '----------------------------------------------------------------------------------
    Public Sub RemoveTab(ByVal tabindex As Short)
        Dim removetb As TabPage
        Dim RemoveBox As Xceed.Grid.GridControl

        ' tabindex must be within 0 to TabCount - 1.
        removetb = Me.tc.TabPages(tabindex)
        If TypeOf removetb.Tag Is Xceed.Grid.GridControl Then
            RemoveBox = CType(removetb.Tag, Xceed.Grid.GridControl)
            RemoveBox.DataRows.Clear()
            RemoveBox.Columns.Clear()
        End If
        ' References to the tab are dropped from the table rows, so selecting that row later does
        ' not try to show a removed tab.
        For Each dr As Xceed.Grid.DataRow In xgtables.DataRows
            If (Object.Equals(dr.Tag, removetb)) Then ' remove the tag reference.
                dr.Tag = Nothing
            End If
        Next
        Me.tc.TabPages.Remove(removetb)
        ' last_tab_created is shared outside this window and is cleared when it points at the tab
        ' being removed.
        If Object.Equals(removetb, last_tab_created) Then
            last_tab_created = Nothing
        End If
        removetb.Dispose()
        If tc.TabCount > 0 Then
            'Make the active tab to the same index as the one removed if removeing the last
            'tab than make it the previous one
            If tabindex = tc.TabCount Then
                tc.SelectedIndex = tabindex - 1
            Else : tc.SelectedIndex = tabindex
            End If
        End If
    End Sub

    '----------------------------------------------------------------------------------
    'Function: Grid display: Double click
    'Description: Display a popup window with the result if column 5 double clicked,
    '   or the columns searched if column 3 double clicked
    'Updates 18/04/05
    'Changes: 12/1/09 M2009032:   add columns to timetaken tooltip
    '----------------------------------------------------------------------------------
    Private Sub xgtables_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgtables.MouseDoubleClick
        Dim currcell As Xceed.Grid.Cell

        Try
            currcell = xgtables.CurrentCell
            If Not currcell Is Nothing Then
                If currcell.ParentColumn.Index = 5 Then MsgBox(currcell.Value)
                If currcell.ParentColumn.Index = 3 Then
                    ' Only a searched row holds the column collection in this cell.
                    If TypeOf (CType(currcell, Xceed.Grid.GridElement).Tag) Is Collection Then showcols(currcell.ParentRow)
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub congrid_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles congrid.ItemClicked
        SetGrid(Me.tc.SelectedIndex)
        If Not e.ClickedItem.Tag Is Nothing Then
            item_selected(e.ClickedItem.Tag.ToString)
        End If
    End Sub

    '----------------------------------------------------------------------------------
    'Function: item selected
    'Description: This procedure will e called when an item is clicked
    '----------------------------------------------------------------------------------
    Public Sub item_selected(ByVal itemkey As String)
        Dim windowref As Short
        Try
            Select Case itemkey
                Case "copyg" : CopyToDataDisplayWindow()
                Case "rows" : windowref = 0 : open_dbarow(windowref)
                Case "rowu" : windowref = 1 : open_dbarow(windowref)
                Case "rowd" : windowref = 2 : open_dbarow(windowref)
                Case "rowdup" : windowref = 3 : open_dbarow(windowref)
                Case "rowi" : windowref = 4 : open_dbarow(windowref)
                Case "sel" : If Me.current_grdSel IsNot Nothing Then current_grdSel.SelectAll()
                Case "selc" : If current_xg.CurrentColumn IsNot Nothing Then current_grdSel.SelectColumn(current_xg.CurrentColumn)
                Case "selr" : If current_xg.CurrentRow IsNot Nothing Then current_grdSel.SelectRow(CType(current_xg.CurrentRow, Xceed.Grid.DataRow))
                Case "view" : ViewCell()
                Case "copyc" : do_copy_new_xg(current_xg, Me.statmsg, dbamdi, False, current_grdSel, False, False, False, False)
                Case "num" 'Show/ Hide the row numbers
                    Try
                        If Not Me.current_xg Is Nothing Then
                            Me.mennum.Checked = Not Me.mennum.Checked
                            Me.current_xg.RowSelectorPane.Visible = Me.mennum.Checked
                        End If
                    Catch ex As Exception
                    End Try
                Case "tot" 'Show/ Hide grid totals
                    Try
                        If Not Me.current_xg Is Nothing Then
                            Me.mentot.Checked = Not Me.mentot.Checked
                            grid_show_totals(Me.current_xg, Me.mentot.Checked)
                        End If
                    Catch ex As Exception
                    End Try
                Case "ref" : RefreshGrid()
                Case "ren"
                    If Me.tc.SelectedTab Is Nothing Then Exit Sub
                    Dim t As TabPage = Me.tc.SelectedTab
                    ' The trailing "x" is stripped from the caption before editing. The new name
                    ' goes through set_tabcontrol_button_name again.
                    dbarename_file = remove_last_char(t.Text, "x").Trim
                    dbarename.Text = "Rename Tab" 'for splitting off the tab name to building a new one
                    dbarename.ShowDialog()
                    Me.tc.SelectedTab.Text = set_tabcontrol_button_name(dbarename_file)
                Case "prt" : Grid_Print(current_xg)
                Case Else : If ralmevel Then MsgBox("Unknown item: " & itemkey)
            End Select

        Catch ex As Exception
        End Try
    End Sub

    Private Sub open_dbarow(ByRef upmoden As Short)
        OpenDbarowWindow(upmoden, Me.db, Me.current_xg, dbarow_Window, Me, "")
    End Sub

    ' copy current xg to new xg
    Private Sub CopyToDataDisplayWindow()
        On Error GoTo ErrTrap
        Dim thisproc As String = "CopyToDataDisplayWindow"
        Dim NewForm As dbadata = Nothing
        Dim qn As String = ""
        Dim qqn As String = ""
        Dim sel_qinfo As query_info
        Dim gridref As aqtsqlgridinfo
        Dim err_msg As String

        If current_xg Is Nothing Then Exit Sub
        gridref = CType(current_xg.Tag, aqtsqlgridinfo)
        sel_qinfo = gridref.grid_queryinfo 'qi from sql

        If Len(gridref.grid_queryname) > 0 Then qn = get_short_queryname(gridref.grid_queryname)
        If qn = "" Then qn = get_query_caption(db, sel_qinfo, procname, 1, qqn)
        If dbug Then mod_trace(thisproc, qn, "", "", "", "", "", "", "")

        ' One data window is reused until it is locked. It is remembered only when the
        ' linkdatawindow option is on. With newdatawindow set, the copy is locked, so the next
        ' copy gets a new window.
        If Not Me.dbafind_dbadata Is Nothing Then
            If Not Me.dbafind_dbadata.dbadata_locked Then NewForm = Me.dbafind_dbadata
        End If
        If NewForm Is Nothing Then
            NewForm = dbamdi.getform(False, qn, gridref.grid_sql, qn, "")
        End If
        If NewForm Is Nothing Then Exit Sub
        NewForm.grid_copy_xg(Me.current_xg, gridref.q)
        NewForm.set_gridinfo(gridref)
        NewForm.dbadata_locked = opt.newdatawindow.value
        NewForm.num_parms = odbc_numparms
        NewForm.dbadata_dbasql = Nothing
        NewForm.dbadata_dbagui = Nothing
        If opt.linkdatawindow(db) Then Me.dbafind_dbadata = NewForm
        NewForm.more_rows = False
        NewForm.set_qinfo()
        NewForm.setcols(gridref.q.Columns)
        NewForm.aqtq = Nothing
        NewForm.startrow = 1
        NewForm.sqlsave_entry = gridref.grid_history_key
        NewForm.setvars(gridref.q, db, gridref.grid_elap, qn, False, "", False, Nothing)

        'for some reason you get a background paint error on a tab newform.Show
        'one way to avoid this is to trap the error when showing the form #
        'just need to appear!
        On Error Resume Next
        NewForm.Show()
        NewForm.Activate() 'for some reason you get a background paint error on a tab newform.Show
        ' The data window is left in front of this one.
        Me.SendToBack()
        Exit Sub
ErrTrap:
        err_msg = Err.Description
        err_msg_simple(thisproc, err_msg, "")
        Err.Description = err_msg
    End Sub

    '----------------------------------------------------------------------------------
    'Function: RefreshGrid
    'Description: Refresh the result grid (removes the totals row)
    'Updates 11/03/05     Creation
    'Updates 17/06/05     Use the aqtsqlgridinfo class for the xgrid tag
    'Updates 26/07/05     copy grid_elap field when running SQL
    'Updates 12/06/07     Set xcedegrid tag to a class containing the SQL (no longer SQL string)
    'Updates 30/01/12     If Dont ru n export dialog then do not show totals
    '       Bug 22
    '----------------------------------------------------------------------------------
    Private Sub RefreshGrid()
        Dim gridref As aqtsqlgridinfo

        Try
            Dim showmsg As Boolean = False
            If Me.current_xg Is Nothing Then Exit Sub
            gridref = CType(Me.current_xg.Tag, aqtsqlgridinfo)
            RunQuery(gridref.grid_sql, Me.current_xg)
            ' The totals row is added back after the refresh when the menu shows it checked.
            If Me.mentot.Checked Then grid_show_totals(Me.current_xg, True)
        Catch ex As Exception
            err_msg_simple("dbasql.menref", ex.Message, "")
        End Try
    End Sub
    '----------------------------------------------------------------------------------
    'Function: RunQuery
    'Purpose: Run the SQL passed
    'Passed:   Sqlline - The query to run
    '   DisplayGrid - grid to display in
    'Changes:   Make sure function checks if DBS are active before attempting to run a query
    '--------------------------------------------------------------------------------
    Private Sub RunQuery(ByVal sqlline As String, ByVal DisplayGrid As Xceed.Grid.GridControl)
        On Error GoTo RunError
        Const procname As String = "menrun"
        Dim Q As aqtquery
        Dim flag1 As Boolean
        Dim elap As String = ""
        Dim errmsg As String = ""
        Dim i As Integer
        Dim cell As Xceed.Grid.Cell

        flag1 = False
        If Not check_dbs() Then Exit Sub
        Q = Nothing
        SQLHistory.runfrom = "Find Data"

        Dim QR As AQTQueryReq
        QR = New AQTQueryReq
        QR.find_window = Me
        QR.DisplayGrid = DisplayGrid
        QR.FullSQL = sqlline

        do_sql_new(db, sqlline, opt.maxrows(db), opt.maxcol(db), Nothing, "S", flag1, errmsg, _
            i, False, _
            statmsg, comabort, Q, _
            False, False, True, False, _
            True, _
            Nothing, Nothing, False, False, 1, False, 1, _
            opt.hist_inc_find(db), False, False, False, True, False, _
            False, False, Nothing, False, False, Nothing, _
            "", Nothing, Nothing, Nothing, Nothing, QR, "", Nothing)
        ' The header mouse handlers set colClick, so xg_CurrentCellChanged ignores cell changes
        ' caused by header clicks. They are attached again after each run into this grid.
        If Not current_xg Is Nothing Then
            For Each cell In CType(current_xg.FixedHeaderRows(0), Xceed.Grid.CellRow).Cells
                AddHandler cell.MouseDown, AddressOf ColumnManagerRow1_MouseDown
                AddHandler cell.MouseUp, AddressOf ColumnManagerRow1_MouseUp
            Next cell
        End If

        ' An elapsed time of 1.234 shows as "1.23". A zero time adds no suffix to the message.
        elap = QR.elap.ToString("F2")
        If QR.elap = 0 Then
            Me.statmsg.Text = errmsg
        Else : Me.statmsg.Text = errmsg & " (" & elap & " secs)"
        End If
        Exit Sub
RunError:
        errmsg = Err.Description
        err_msg_simple("menrun", errmsg, "")
        Err.Description = errmsg
    End Sub
    '----------------------------------------------------------------------------------
    'Function: check_dbs()
    'Description: return true if dbs are OK
    '----------------------------------------------------------------------------------
    Public Function check_dbs() As Boolean
        ' dbsactive is Public, so the owner can clear it when the connection closes.
        If dbsactive = False Then
            MsgBox("Cannot run the query as the database connection has been closed")
            check_dbs = False
            Exit Function
        End If
        check_dbs = True
    End Function


    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        Try
            SetGrid(tc.SelectedIndex)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub SetGrid(ByVal tabindex As Integer)
        Dim tb As Xceed.Grid.GridControl
        Dim t As TabPage

        t = tc.TabPages(tabindex)
        If t Is Nothing Then
            current_xg = Nothing
            current_grdSel = Nothing
        Else

            current_xg = CType(t.Tag, Xceed.Grid.GridControl)
            If t.Tag Is Nothing Then
                current_grdSel = Nothing
            Else
                tb = current_xg
                Dim gridref As aqtsqlgridinfo
                gridref = CType(tb.Tag, aqtsqlgridinfo)
                current_grdSel = gridref.grdsel
                ' The status line shows the grid SQL shortened to 200 by clean_text. statmsg_Click
                ' shows the full SQL when the text starts with "select".
                Me.statmsg.Text = clean_text(gridref.grid_sql, 200)
            End If
            ' mentot and mennum are shared by all tabs. Their check marks are synced here, so the
            ' toggles in item_selected invert the state of the grid now shown.
            Me.mentot.Checked = grid_get_total_row(current_xg) IsNot Nothing
            Me.mennum.Checked = current_xg.RowSelectorPane.Visible
        End If
    End Sub
    Private Sub statmsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles statmsg.Click
        Dim sqlref As aqtsqlgridinfo

        If Me.current_xg IsNot Nothing Then
            sqlref = CType(Me.current_xg.Tag, aqtsqlgridinfo)
            If Me.statmsg.Text.ToLower.StartsWith("select") Then 'display a messgae box with the sql so selectable 
                msg_box(sqlref.grid_sql, Me, "SQL Text", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
                Exit Sub
            End If
        End If
        ' Only status text longer than 30 characters opens a message box.
        If Len(Me.statmsg.Text) > 30 Then msg_box(Me.statmsg.Text, My.Forms.dbamdi, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
    End Sub

    Private Sub statmsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles statmsg.TextChanged
        set_toolstrip_color(Me.statmsg)
    End Sub

    Private Sub ViewCell()
        If Not Me.current_xg Is Nothing Then
            If Not Me.current_xg.CurrentCell Is Nothing Then _
                msg_box(CType(Me.current_xg.CurrentCell.Value, String), Me, "", True, True, False, True, Me.current_xg, False, Nothing, False, 0, False, False, "", False)
        End If
    End Sub


    '----------------------------------------------------------------------------------
    'Function: xg_SortedColumnsChanged
    'Description: Reset the grid selection
    'Updates: 30/03/05:
    'AM2010255 12/03/2010 Fix problem with the select column
    '   If the grid is resorted or any key is pressed then reset the selection
    '----------------------------------------------------------------------------------
    Private Sub xg_SortedColumnsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.current_grdSel Is Nothing Then Exit Sub
        Try
            Me.current_grdSel.ResetSelection()
        Catch ex As Exception
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    'Function: xg_CurrentCellChanged
    'Description: Reset the grid selection everytime the current cell changes
    'Updates: 30/03/05: Different selection logic (start select when to + click not from)
    'modifications
    'AM2010255 12/03/2010 Find Data pulling across invisible tables
    '       When the Grid is selected by clicking in a cell then reset the selection
    '5/03/2012 62301 : use keyboarddown, and not shiftdown to startselection
    '----------------------------------------------------------------------------------
    Private Sub xg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xg As Xceed.Grid.GridControl
        Dim cell As Xceed.Grid.GridElement

        Try
            'If coming from column mover the skip this event
            If colClick Then Exit Sub
            xg = CType(sender, Xceed.Grid.GridControl)
            cell = xg.CurrentCell
            If cell Is Nothing Then Exit Sub
            If Not Me.current_grdSel Is Nothing Then
                ' With Shift held the selection is extended to this cell. Otherwise a new
                ' selection starts here.
                If My.Computer.Keyboard.ShiftKeyDown Then
                    Me.current_grdSel.EndSelection()
                Else : Me.current_grdSel.StartSel()
                End If
            End If
        Catch ex As Exception
            err_msg_simple("dbafind > xg_CurrentCellChanged: ", ex.Message, "")
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    'Function: ColumnManagerRow MouseDown and Mouse up
    'Description: Event is fired when mouse down and up on the colmngr row (Top of the Grid)
    'Parameters - sender (Column object), e (EventArgs)
    'Updates: 30/03/05: Don't respond to to click for ColumnManagerrow1 mouse down if it is resize area
    'Updates: 11/14/08 M20008146:stoped resizing when double clicking on column header
    'Updates: 25/4/11 AM2011009 for light blue problem after put in cursor as hand when moved str cols/hide etc
    '----------------------------------------------------------------------------------
    Private Sub ColumnManagerRow1_MouseDown(ByVal sender As Object, ByVal e As EventArgs)
        colClick = True
    End Sub
    Private Sub ColumnManagerRow1_MouseUp(ByVal sender As Object, ByVal e As EventArgs)
        colClick = False
    End Sub
    '----------------------------------------------------------------------------------
    'Function: xg_MouseDoubleClick
    'Description: Call procedure to display message box of currently selected cell value
    'Create: 29/09/05
    '----------------------------------------------------------------------------------
    Private Sub xg_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ViewCell()
    End Sub
    '----------------------------------------------------------------------------------
    'Function: Show more click
    'Description: Show more fields to filter on
    'Updates: 19/05/05 Change to action clicking <<< or >>>
    '   Dont use yes asked about relatedtables mode
    'Updates: 02/06/06 Use new system tables from db_group
    'Updates: 20/05/09 Add the setcasing (from db) function to get the changecase array
    '----------------------------------------------------------------------------------
    Private Sub commore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles commore.Click
        ' The panel is 43 high when closed and 186 when open, so comparing with 80 toggles between
        ' them.
        ShowMore(Panel1.Height < 80)
    End Sub
    Public Sub ShowMore(ByVal showmore As Boolean)
        If showmore Then
            commore.Text = "<<<"
            Panel1.Height = 186
        Else
            commore.Text = ">>>"
            Panel1.Height = 43
        End If
    End Sub
    '----------------------------------------------------------------------------------
    'Function: chkcase_CheckedChanged
    'Description: Reset the session based on the change case option (from a session param)
    'Updates 19/05/09
    'Updates 20/08/09    M2009057 : dont mention related tables if casing set
    '   17/10/11    AM2011071 - find data help and maybe case insensitive option
    '----------------------------------------------------------------------------------
    Private Sub chkcase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcase.CheckedChanged

        Dim sql As String
        Dim caseindependent As Boolean
        Try
            Dim sqlcase As String = ""
            Dim casetext As String = ""
            If db.db_group.datafind_changecase Is Nothing Then Exit Sub
            Dim i As Short
            For i = 1 To db.db_group.datafind_caseq.Count
                sql = db.db_group.datafind_caseq(CType(i, Short))
                'get the original casing the 1st time it is checked if a casing query has been defined
                If Not sql = "" Then
                    ' The session case is captured only once per entry, from the first value the
                    ' datafind_caseq query returns. FormClosed sets it back when the window
                    ' closes.
                    If original_case(i) = "" And db.db_group.datafind_caseq(i) <> "" Then
                        Dim c As Collection = get_data_into_collection(db, db.db_group.datafind_caseq(i), 10, Nothing, Nothing, caseindependent, False)
                        If caseindependent Then If c.Count > 0 Then original_case(i) = CType(c(1), String)
                    End If
                End If
                If chkcase.Checked Then
                    sqlcase = CType(db.db_group.datafind_caseon(i), String)
                    casetext = "-independent"
                Else
                    sqlcase = CType(db.db_group.datafind_caseoff(i), String)
                    casetext = "-dependent"
                End If
                ' This also runs when set_windowvalues_from_options restores a saved checked
                ' state, so the session case can change before any search runs.
                set_session_case(db.db_group.datafind_changecase(i), sqlcase)
            Next
            ' Only the last entry's case value appears in the note.
            Me.statmsg.Text = "Note: database session has been changed to use case" & casetext & " search (" & sqlcase & ")"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub set_session_case(ByVal sql As String, ByVal c As String)
        Dim starttime As String
        Dim nr As Integer

        Try
            If sql <> "" Then
                If dbug Then mod_trace("dbafind>set session case", sql, c, "", "", "", "", "", "")
                starttime = ""
                ' The changecase SQL carries a <case> placeholder that takes the on, off or
                ' original value.
                sql = Replace(sql, "<case>", c)
                SQLExecD(db, sql, True, starttime, True, True, Nothing, nr, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub set_windowvalues_from_options()
        ' SearchString is a 1-based Collection. Its first four values fill the four boxes, and any
        ' beyond four are not shown.
        If datafindopt.SearchString.Count > 0 Then Me.txtsearch.Text = CType(datafindopt.SearchString(1), String) Else Me.txtsearch.Text = ""
        If datafindopt.SearchString.Count > 1 Then Me.txts1.Text = CType(datafindopt.SearchString(2), String) Else Me.txts1.Text = ""
        If datafindopt.SearchString.Count > 2 Then Me.txts2.Text = CType(datafindopt.SearchString(3), String) Else Me.txts2.Text = ""
        If datafindopt.SearchString.Count > 3 Then Me.txts3.Text = CType(datafindopt.SearchString(4), String) Else Me.txts3.Text = ""
        Me.chkclear.Checked = datafindopt.ClearResults
        Me.chkcase.Checked = datafindopt.CaseInsensitive
        Me.comsearchtype.Text = datafindopt.SearchType
        Me.rbor.Checked = datafindopt.ORSearch
    End Sub
    Private Sub set_options_from_windowvalues()
        Try
            datafindopt.SearchString.Clear()
            ' Only non-empty boxes are stored, so blank boxes close up. With "a" in the first box,
            ' the second blank and "b" in the third, the saved list is "a","b", and it reloads
            ' into the first two boxes.
            If Me.txtsearch.Text <> "" Then datafindopt.SearchString.Add(Me.txtsearch.Text)
            If txts1.Text <> "" Then datafindopt.SearchString.Add(Me.txts1.Text)
            If txts2.Text <> "" Then datafindopt.SearchString.Add(Me.txts2.Text)
            If txts3.Text <> "" Then datafindopt.SearchString.Add(Me.txts3.Text)
            datafindopt.ClearResults = Me.chkclear.Checked
            datafindopt.CaseInsensitive = Me.chkcase.Checked
            datafindopt.SearchType = Me.comsearchtype.Text
            datafindopt.ORSearch = Me.rbor.Checked
            datafindopt.ColTypes.Clear()
            ' Only the checked data types are searched, in their list order.
            For Each ct As AQTDBGroup.datafind_column_type In Me.lsttypes.CheckedItems
                datafindopt.ColTypes.Add(ct)
            Next
        Catch ex As Exception
        End Try
    End Sub
    '----------------------------------------------------------------------------------
    'Function: Close
    'Description: close this window
    'Updates 9/07/09 Create
    '----------------------------------------------------------------------------------
    Private Sub menclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub

    '----------------------------------------------------------------------------------
    'Function: Show menu actions
    'Description: Show all rows/ or just those with rows
    'Updates 11/01/10 Chages to enable, and updated menu
    '----------------------------------------------------------------------------------
    'Only show tables with rows
    Private Sub menshow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshow.Click
        Dim show_row As Boolean

        Try
            For Each dr As Xceed.Grid.DataRow In xgtables.DataRows
                show_row = False
                ' Option Strict Off allows the late-bound compare of the stored Decimal with 0.
                If dr.Cells(4).Value IsNot Nothing Then show_row = dr.Cells(4).Value > 0
                dr.Visible = show_row
            Next
        Catch ex As Exception
        End Try
    End Sub
    'Show all
    Private Sub menshowa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshowa.Click
        Try
            For Each dr As Xceed.Grid.DataRow In xgtables.DataRows
                dr.Visible = True
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub comabort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comabort.Click
        ' The flag stops the loop before the next table. comabort is passed to do_sql_new, and its
        ' Tag is read here to cancel the query in progress.
        abort = True
        AbortQuery(db, CType(comabort.Tag, String))
    End Sub


    '----------------------------------------------------------------------------------
    'Function: btnpause_Click
    'Description: Handles the click event of the btnpause button.
    'Updates 07/05/14 Create
    '----------------------------------------------------------------------------------
    Private Sub btnpause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpause.Click
        If btnpause.Text = "Resume" Then
            SearchTables(True)
        Else
            ' Resume calls SearchTables(True), which skips the rows already searched and does not
            ' clear results.
            pause = True
        End If
    End Sub

    '----------------------------------------------------------------------------------
    'Function: Show Selected and show searched tables only
    'Description: Only show tables selected/searched
    'Updates 11/01/10 Chages to enable, and updated menu
    '----------------------------------------------------------------------------------
    Private Sub menshowsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshowsel.Click
        Try
            For Each dr As Xceed.Grid.DataRow In xgtables.DataRows
                dr.Visible = dr.Cells(0).Value
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub menshowsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshowsearch.Click
        Try
            For Each dr As Xceed.Grid.DataRow In xgtables.DataRows
                dr.Visible = dr.Cells(4).Value IsNot Nothing
            Next
        Catch ex As Exception
        End Try
    End Sub
    '----------------------------------------------------------------------------------
    'Function: Save list of selected tables
    'Description: Save the list of selected tables from the find window so that you can reselected them later
    'Updates 03/02/10 Create
    'Updates 20/09/12 M2013003: Use tabcaption as could be 20 chars + tablename
    '----------------------------------------------------------------------------------
    Private Sub mensavelist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensavelist.Click
        Dim tables_selected As Collection
        Dim tabs_selected As String
        Dim file As String

        Try
            tables_selected = GridGetSelected(xgtables, False)                 'get the selected tables into the collection
            tabs_selected = ""

            For Each dr As Xceed.Grid.DataRow In tables_selected
                ' One name per line, with CRLF after each, including the last.
                tabs_selected = tabs_selected & dr.Cells(1).Value & ControlChars.CrLf
            Next
            file = get_save_file_name(finddata_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt", 2, "Save Table List", "", True)
            If file <> "" Then
                finddata_filename = file
                save_file(file, tabs_selected, False, True, False, False, False, False)
            End If
        Catch ex As Exception
        End Try
    End Sub
    '----------------------------------------------------------------------------------
    'Function: Open list of selected tables
    'Description: Open the list of selected tables from the find window if existing
    'Updates 03/02/10 Create
    '----------------------------------------------------------------------------------
    Private Sub menopenlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menopenlist.Click
        Dim file As String
        Dim tables_selected As Collection
        Dim found As Boolean

        Try
            file = get_open_file_name(finddata_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt", 2, "Open Table List", Nothing, "")
            If file <> "" Then
                finddata_filename = file
                tables_selected = read_file_lines(file)
                For Each dr As Xceed.Grid.DataRow In xgtables.DataRows
                    found = False
                    For Each tabn As String In tables_selected
                        ' Lists match on the Name column text, ignoring case. Rows not in the file
                        ' are unticked, and only ticked rows are shown afterwards.
                        If StrComp(CType(dr.Cells(1).Value, String), tabn, CompareMethod.Text) = 0 Then
                            found = True
                            Exit For
                        End If
                    Next
                    dr.Cells(0).Value = found
                Next
                menshowsel_Click(Nothing, Nothing) 'reshow the only selected tables
            End If
        Catch ex As Exception
        End Try
    End Sub
    '----------------------------------------------------------------------------------
    'Function: comsearchtype_SelectedIndexChanged
    'Description: Update the list of checktypes when selecting a search type from the drop list
    'Updates 04/05/10 Update to use new settings
    '   28/06/12    M2012084 - Find data not including float type
    '----------------------------------------------------------------------------------
    Private Sub comsearchtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comsearchtype.SelectedIndexChanged

        Dim searchtype As String
        Dim types As Boolean
        searchtype = CType(Me.comsearchtype.SelectedItem, String)
        Me.lsttypes.Items.Clear()
        For Each dt As AQTDBGroup.datafind_column_type In db.db_group.datafind_types
            ' The list is rebuilt with every type of the chosen search type checked, so manual
            ' unchecks are lost when the type changes.
            types = StrComp(searchtype, dt.searchtype, CompareMethod.Text) = 0
            If types Then Me.lsttypes.Items.Add(dt, True)
        Next
    End Sub
    '----------------------------------------------------------------------------------
    'Function: reset_row
    'Description: Reset the passed row
    'Updates 25/06/14
    'Reset back the values in the rows
    '----------------------------------------------------------------------------------
    Public Sub reset_row(ByVal dr As Xceed.Grid.DataRow)
        dr.Tag = Nothing
        dr.Cells(1).Tag = Nothing
        dr.Cells(3).Value = Nothing
        dr.Cells(3).Tag = Nothing
        dr.Cells(4).ResetBackColor()
        dr.Cells(4).Value = Nothing
        dr.Cells(5).Value = Nothing
        dr.Cells(5).ResetBackColor()
    End Sub
    Private Sub mensql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensql.Click
        If TypeOf Me.xgtables.CurrentRow Is Xceed.Grid.DataRow Then
            showsql(CType(xgtables.CurrentRow, Xceed.Grid.DataRow))
        End If
    End Sub
    Public Sub showsql(ByVal dr As Xceed.Grid.DataRow)
        Try
            If dr Is Nothing Then Exit Sub
            Dim searchsql As String = CType(dr.Cells(4).Tag, String)
            If Not searchsql Is Nothing Then
                msg_box(searchsql, Me, "Search SQL for table " & dr.Cells(1).Value, True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub mencols_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencols.Click
        If TypeOf Me.xgtables.CurrentRow Is Xceed.Grid.DataRow Then
            showcols(CType(xgtables.CurrentRow, Xceed.Grid.DataRow))
        End If
    End Sub
    '----------------------------------------------------------------------------------
    'Function: showcols
    'Description: Show the columns searched (as set as column tag)
    'Updates 14/06/14
    '----------------------------------------------------------------------------------
    Public Sub showcols(ByVal dr As Xceed.Grid.DataRow)
        Dim colscomment As Collection
        Dim xg As Xceed.Grid.GridControl
        Dim row As Xceed.Grid.DataRow
        Try
            colscomment = DirectCast(dr.Cells(3).Tag, Collection)
            dbadetail.f = Nothing
            xg = dbadetail.xgDetail
            grid_setup_xg(xg, True, True, "simple")
            grid_setcols_xg(xg, "Column,Type,Searched?,Comments", "200,100,20,200", False, "s,s,b,s", "t,t,t,t", "", True, "", False, "")
            For Each sqlmsg As AQTDBGroup.datafind_columns_searched In colscomment
                row = xg.DataRows.AddNew
                row.Cells(0).Value = sqlmsg.colname
                row.Cells(1).Value = sqlmsg.coltype
                row.Cells(2).Value = sqlmsg.searched
                row.Cells(3).Value = sqlmsg.comments
                row.EndEdit()
            Next
            dbadetail.ToolStripStatusLabel1.Text = ""
            dbadetail.Text = "Columns Searched in "
            dbadetail.xgDetail.Visible = True
            dbadetail.ec.Visible = False
            dbadetail.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub menhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menhelp.Click
        show_help(1565)
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
