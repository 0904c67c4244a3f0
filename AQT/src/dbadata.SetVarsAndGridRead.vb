' Binds a results form to a query and database, re-checks that database each time the form is
' activated, and rebuilds the grid either from a saved tab-separated results file or by copying
' another grid. The methods share form-level state: db and dbg, qinfo_Renamed, querycols and
' queryparms, the dbadata_* caption, name and time fields, and the layout file names. setvars
' resets the per-query flags. splitup_sql later parses qinfo_Renamed.sql and tags each grid column
' with its part. grid_read rebuilds db, qinfo_Renamed and querycols from the file's header instead
' of from a live query, then marks the display as retrieved.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports aqtdbinterface
Imports aqtdbinterface.aqtdbinterface

Imports System.IO
Imports Syncfusion.Windows.Forms.Edit
Imports Xceed.Grid.Reporting
Imports Xceed.Chart.Core
Imports Xceed.Chart.Standard
Imports Syncfusion.XlsIO
Partial Friend Class dbadata
	Inherits System.Windows.Forms.Form
	



    Public WithEvents a As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Disabled again on every activation of the form.
    ''' </summary>
    Public WithEvents menrefindtext As System.Windows.Forms.ToolStripMenuItem

	''' <summary>
	''' Binds the form to a query result. It stores the database and query, resets per-query flags,
	''' picks the layout file and re-attaches grid event handlers. When qparms is given it replaces
	''' aq.Parms as queryparms, while num_parms keeps aq's count. Any error jumps to err_msg_simple
	''' with "data_setvars" and skips the remaining steps.
	''' </summary>
	Public Sub setvars(ByVal aq As aqtdbinterface.aqtquery, ByRef indb As AQTDatabase, ByRef elap As String, ByRef query_caption As String, Optional ByRef mult As Boolean = False, Optional ByRef layoutfile As String = "", Optional ByRef piv_display As Boolean = False, Optional ByVal qparms As Collection = Nothing)
		
		Dim i As Short
        Dim did_layout As Boolean
		Dim qfilter As Boolean
		On Error GoTo err_handler
		
		db = indb

        Module1.set_backcolor(Me, db)
        aqtq = aq
		' With no query object, the parameter count is zero and the parameter and column
		' collections are cleared.
		If aq Is Nothing Then
			num_parms = 0
			queryparms = Nothing
            querycols = Nothing
        Else
			num_parms = aq.Parms.Count
			queryparms = aq.Parms
            querycols = aq.Columns
 		End If
		i = 0
		qfilter = False
		default_layout = False

        If db Is Nothing Then
            dbg = Nothing
        Else
            dbg = db.db_group
        End If

        ' With no database, dbadata_dbname keeps whatever value it held before.
        If Not db Is Nothing Then
            dbadata_dbname = db.Name
        End If

        dbadata_dbsactive = Not (db Is Nothing)
        dbadata_caption = query_caption
        dbadata_elap = elap
		' Formats as 24-hour time plus the AM/PM designator, then lower-cases it. For example,
		' 14:05 becomes "14:05 pm" under an English culture.
		dbadata_rtime = LCase(Now.ToString("HH:mm tt"))

        ' While more rows are being fetched, the existing query info is left untouched.
        If DoingGetMoreRows = False Then
            set_qinfo()
        End If

        sqlsave_entry = SQLHistory.key

        QB = Nothing
		QBMainQuery = Nothing
		pivot_display = piv_display
		mult_result_sets = mult

		show_related = False
		hasfilter = False
		set_rel_buttons()

		allow_update = True
		If Not (db Is Nothing) Then
			' A database allow_update of updateoptions.no_, or read-only mode, turns off grid updates. With
			' no database, updates stay allowed.
			If db.allow_update = updateoptions.no_ Or opt.readonlymode(db) Then allow_update = False
		End If

        ' The grid's Tag supplies the query name and time when it holds grid info. A Nothing Tag
        ' leaves queryname and querytime unchanged.
        gridinfo = CType(xgData.Tag, aqtsqlgridinfo)

        If gridinfo IsNot Nothing Then
            queryname = gridinfo.grid_queryname
            querytime = gridinfo.grid_querytime
        End If
        ' A caller-supplied layout file is used as given, and did_layout tells grid_after_load
        ' that a layout was chosen. Otherwise get_layout_filename fills default_layout and
        ' layout_fileV8 through its ByRef arguments.
        If layoutfile <> "" Then
            'used by UDM
            layout_file = layoutfile
            layout_fileV8 = ""
            did_layout = True
        Else
            layout_file = get_layout_filename(layoutfile, default_layout, layout_fileV8)
            did_layout = False
        End If

		' The layout is shown only when the current or V8 layout file exists, the layout is not
		' the default one, and the form is not a pivot display.
		show_layout = (fileexists(layout_file, True) OrElse fileexists(layout_fileV8, True)) And (Not default_layout) And (Not pivot_display)

        grid_after_load(did_layout)


        ' Column setup is skipped during a refresh, so the existing columns stay as they are.
        If Not dbadata_refresh Then
            setcols(querycols)
        End If

        set_info()
        set_buttons()
        set_checked()

        setmode()
		show_expand_buttons()
        menexp0.Enabled = False
        menexp1.Enabled = False

        ' Resets per-query flags. With sql_done_split False, splitup_sql must run again before
        ' column parts are valid.
        sql_newquery = True
        sql_done_split = False
        sql_changed_columns = False
		dbadata_retrieved = False
		upd_mode = False
        ind_num = 0
		got_colinfo = False
		got_auto_cols = False

        ' basemsg keeps the status text including the cursor message, so later status updates can
        ' start from it.
        ToolStripStatusLabel1.Text = ToolStripStatusLabel1.Text & open_cursor_msg()
        basemsg = ToolStripStatusLabel1.Text


        ' numparms comes only from qparms and stays zero without it, unlike num_parms above.
        numparms = 0
		If Not (qparms Is Nothing) Then
			numparms = qparms.Count
			queryparms = qparms
		End If

        ' Each handler is removed before it is added. Repeated setvars calls therefore leave one
        ' handler per cell instead of stacking duplicates, since removing a handler that is not
        ' attached does nothing.
        For Each cell As Xceed.Grid.Cell In ColumnManagerRow1.Cells
            RemoveHandler cell.MouseEnter, AddressOf ColumnManagerRow1_MouseEnter
            RemoveHandler cell.MouseLeave, AddressOf ColumnManagerRow1_MouseLeave
            RemoveHandler cell.MouseDown, AddressOf ColumnManagerRow1_MouseDown
            AddHandler cell.MouseEnter, AddressOf ColumnManagerRow1_MouseEnter
            AddHandler cell.MouseLeave, AddressOf ColumnManagerRow1_MouseLeave
            AddHandler cell.MouseDown, AddressOf ColumnManagerRow1_MouseDown
        Next

        For Each cell As Xceed.Grid.InsertionCell In InsertionRow1.Cells
            RemoveHandler cell.LeavingEdit, AddressOf insertionCell_LeavingEdit
            AddHandler cell.LeavingEdit, AddressOf insertionCell_LeavingEdit
        Next
        RemoveHandler InsertionRow1.EditCanceled, AddressOf InsertionRow1_EditCanceled
        AddHandler InsertionRow1.EditCanceled, AddressOf InsertionRow1_EditCanceled

        ' Starts an empty value dictionary with initial capacity zero for this query.
        values = New System.Collections.Generic.Dictionary(Of String, Object)(0)
        is_retrieved_display = False
        doresize()
		Exit Sub
err_handler: 
		err_msg_simple("data_setvars", Err.Description, "")
	End Sub

    ''' <summary>
    ''' Parses qinfo_Renamed.sql into its parts and table list, then stores one part in each grid
    ''' column's aqtcolinfo Tag. On Error Resume Next lets a failed step continue to the next one.
    ''' </summary>
    Private Sub splitup_sql()
        Dim i As Short
        Dim qcount As Short

        Dim partname As String
        Dim qc As aqtdbinterface.aqtcolinfo
        Dim cls_number As Short 'class number of a column in the sql window
        Dim part_num As Integer
        Dim parts As New Collection

        Dim col As Xceed.Grid.Column

        On Error Resume Next

        'parse the sql statement into its parts and table list and columns

        splitsql_queryinfo(db, qinfo_Renamed.sql, qinfo_Renamed, False, False)
        sql_splitup_into_parts(db, qinfo_Renamed, ToolStripStatusLabel1, Nothing, sql_part1, sql_part2, sql_part3, parts, abortbutton)
        sql_where = qinfo_Renamed.Where
        sql_done_split = True

        ' Only as many columns as there are parts get a value. For example, with 5 parts and 3
        ' columns, columns 0 to 2 receive parts 1 to 3.
        qcount = minI(parts.Count, xgData.Columns.Count)
        ' change the table_num value for the columns
        For i = 1 To qcount
            col = xgData.Columns(i - 1)
            ' Columns whose Tag is not an aqtcolinfo are skipped.
            If TypeOf col.Tag Is aqtcolinfo Then
                CType(col.Tag, aqtcolinfo).Tag = parts.Item(i)
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Runs on each activation. It refreshes buttons and mode, brings an open filter window
    ''' forward, reconnects a lost database by name and updates the main window's "Go to" menu and
    ''' caption.
    ''' </summary>
    Private Sub dbadata_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        Dim newdb As AQTDatabase
        Dim g As Boolean
        Dim tw As Boolean
		On Error GoTo err_handler
		
        formload = True

        If Not (qinfo_Renamed Is Nothing) Then
            ' Group queries have their table name cleared on activation.
            If qinfo_Renamed.groupquery Then qinfo_Renamed.tab1 = ""
        End If

        menrefindtext.Enabled = False

        rowno = 1

        datacolno = 0
        formload = False

        set_buttons()
        setmode()
        If showing_filter_window Then
            ' A failure to activate the filter window is ignored, and then normal error handling
            ' is restored.
            On Error Resume Next
            frmquery.Activate()
            On Error GoTo err_handler
        End If

        If sql_newquery Then
            sql_newquery = False
        End If

        ' If the database is no longer active, it is looked up again by its saved name. When
        ' found, the SQL is re-parsed against it and its group and buttons are refreshed.
        dbadata_dbsactive = check_db_active(db, False)
        If dbadata_dbsactive = False Then
            newdb = Databases.GetDBWithName(dbadata_dbname)
            If Not newdb Is Nothing Then
                db = newdb
                dbadata_dbsactive = True
                If Not qinfo_Renamed Is Nothing Then
                    splitsql_queryinfo(db, qinfo_Renamed.sql, qinfo_Renamed, False, False)
                End If
                dbg = db.db_group
                set_buttons()
            End If
        End If

        ' The SQL window takes precedence over the Query-Builder window. The menu item is enabled
        ' only if one of the two exists.
        g = False
        If Not (dbadata_dbasql Is Nothing) Then
            dbamdi.mengoto.Text = "Go to SQL window"
            g = True
        Else
            If Not (dbadata_dbagui Is Nothing) Then
                dbamdi.mengoto.Text = "Go to Query-Builder window"
                g = True
            End If
        End If


        dbamdi.mengoto.Enabled = g

        dbamdi.setactive(Me)
        dbamdi.set_caption(db)
        dbadata_Resize(Me, New System.EventArgs())
        ' The JSON and XML menu entries are visible only when testuser is set.
        menopenjson.Visible = testuser
        menopenxml.Visible = testuser

        Exit Sub

err_handler:
        err_msg_simple("data_act", Err.Description, "")
        Exit Sub
    End Sub
    Public Function grid_read(ByRef f As dbadata, ByRef fname As String, Optional ByVal setwidths As Boolean = False) As Boolean
        'Read in a grid from a saved file of query results

        Dim line As String
        Dim linecnt As Integer
        Dim colcount As Short
        Dim rowcount As Integer
        Dim rownum As Integer
        Dim tab_quoted As String
        Dim searchcriteria, sql, tab1 As String
        Dim c As aqtcolinfo
        Dim fp As StreamReader = Nothing
        Dim avg_line As Integer
        Dim numlines, i, j As Short
        Dim rowdata() As String
        Dim rowdata_set As String
        Dim aqt_colwidths() As Short
        Dim ccb As Xceed.Grid.Cell
        Dim auto_size As Boolean
        Dim temp_coltypes As String
        Dim newname As String
        Dim cnt As Short
        Dim col As Xceed.Grid.Column
        Dim coltype As String
        Dim err_msg As String
        Dim layoutname As String = ""

        Dim g_local As aqtsqlgridinfo
        Dim q_local As query_info
        Dim ncols As Integer
        Dim list_offset As Integer

        On Error GoTo readerr

        If dbug Then mod_trace("grid_read", fname, "", "", "", "", "", "", "")

        rowcount = -1
        grid_read = True
        ReDim rowdata(1)
        ReDim aqt_colwidths(1)


        tab_quoted = ""
        tab1 = ""
        sql = ""
        ' The grid is cleared before the file is checked, so an early failure leaves it empty.
        f.xgData.DataRows.Clear()
        f.xgData.Columns.Clear()

        Dim rowdata_file As String = fname
        ' Repository files are first fetched to a local path, and any non-empty error text aborts
        ' the read.
        If IsDLFile(fname) Then
            Dim errmsg As String = ""
            rowdata_file = DLGetFileFromRepository(fname, errmsg, False)
            If errmsg <> "" Then
                MsgBox("Unable to retrieve file " & fname & " from repository")
                Return False
            End If
        End If

        If Not fileexists(rowdata_file, True) Then
            MsgBox("File " & rowdata_file & " does not exist")
            Return False
        End If

        ' Fresh grid info and query info are attached to the grid's Tag before reading, and the
        ' header later fills them.
        g_local = New aqtsqlgridinfo
        q_local = New query_info
        g_local.grid_dbname = dbadata_dbname
        g_local.grid_queryinfo = q_local
        f.xgData.Tag = g_local

        ' The grid stays hidden during loading. The normal end and both error labels make it
        ' visible again.
        f.xgData.Visible = False

        file_open(fp, rowdata_file)
        linecnt = 1
        ' ReadLine returns Nothing at end of file. That last pass still runs the body, but Nothing
        ' compares equal to "" in VB, so no row is added.
        Do
            line = fp.ReadLine()

            ' Header fields are tab separated: 1 average line length, 2 column count, 3
            ' table, 4 database name, 5 time, 6 caption, 9 quoted table, 10 elapsed time, 11 SQL, 12
            ' layout file. A zero count or zero length makes the file invalid.
            If linecnt = 1 Then 'this row is the tablename, dbname, layoutname, caption, sql, etc.
                splitup_line(line, vbTab, False, True)

                ' Val yields 0 for non-numeric text, so a non-numeric count or length also counts
                ' as an invalid file.
                avg_line = CInt(Val(words(1)))
                colcount = CShort(Val(words(2)))
                If colcount = 0 Or avg_line = 0 Then GoTo invalid_file

                tab_quoted = words(3)
                dbadata_dbname = words(4)
                dbadata_rtime = words(5)
                dbadata_caption = words(6)
                tab1 = words(9)
                dbadata_elap = words(10)
                sql = words(11)
                layoutname = Trim(words(12))
                If dbadata_caption = "" Then
                    dbadata_caption = "Retrieved Results"
                End If

                ReDim rowdata(colcount)


                g_local.grid_dbname = words(4)
                g_local.grid_sql = words(11)
                ' The SQL is parsed into q_local against the database named in the header.
                splitsql_queryinfo(get_db(g_local.grid_dbname), sql, q_local, False, False)
            End If

            If linecnt = 2 Then
                'This line contains the column widths
                ReDim aqt_colwidths(colcount)
                splitup_line(line, vbTab, False, True)

                querycols = New Collection

                ' One blank aqtcolinfo is created per column, keyed "1", "2" and so on, with
                ' colnulls set to -1.
                For j = 1 To colcount
                    c = New aqtcolinfo
                    c.coltype = 0
                    c.collen = 0
                    c.colprec = 0
                    c.colptype = 0
                    c.colscale = 0
                    c.colname = ""
                    c.colnulls = -1

                    querycols.Add(c, CStr(querycols.Count + 1))
                    aqt_colwidths(j) = CShort(Val(words(j)))
                Next j

                rownum = -1

                'For the first row of data, set up the column widths and titles
            End If

            If linecnt >= 3 Then
                fetching_data = True

                If line <> "" Then
                    splitup_line_simple(line, vbTab, 1000, words, False, False, False, False, "", False, False, False)

                    rownum += 1

                    ' Outside the R and X registration types, rows 1 to 50 load. Row 51 shows the
                    ' message and ends reading.
                    If regtype <> "R" And regtype <> "X" Then
                        If rownum > 50 Then
                            MsgBox("For the Evaluation version, only the first 50 rows are retrieved")
                            Exit Do

                        End If
                    End If

                    For j = 1 To colcount

                        ' Restores tabs and line breaks that were stored as placeholders.
                        words(j) = Replace(words(j), "<aqttab>", vbTab)
                        words(j) = Replace(words(j), "<aqtcr>", vbCr)
                        words(j) = Replace(words(j), "<aqtlf>", vbLf)
                        ' On the names row, field colcount+2 holds "<coltypes>" followed by one
                        ' type letter per column. With 3 columns and "<coltypes>ncd", column 1 is
                        ' "n", 2 is "c" and 3 is "d". Without the prefix every type is empty.
                        If rownum = 0 Then
                            rowdata_set = words(colcount + 2)
                            If VB.Left(rowdata_set, 10) = "<coltypes>" Then
                                rowdata_set = Mid(rowdata_set, 11)
                            Else
                                rowdata_set = ""
                            End If

                            coltype = Mid(rowdata_set, CInt(j), 1)
                            rowdata(j) = coltype

                            ' Empty names become ".". A duplicate name gets counters appended
                            ' cumulatively: if "x" exists it tries "x1", then "x12", up to 100
                            ' attempts.
                            If words(j) Is Nothing Or words(j) = "" Then words(j) = "." 'default column name to one char, as for a query
                            newname = words(j)
                            If Not f.xgData.Columns.Item(newname) Is Nothing Then
                                For cnt = 1 To 100
                                    newname = newname & cnt.ToString
                                    If f.xgData.Columns.Item(newname) Is Nothing Then Exit For
                                Next cnt
                            End If

                            f.xgData.Columns.Add(New Xceed.Grid.Column(newname, grid_set_coltype(coltype)))
                            If j <= querycols.Count Then
                                c = CType(querycols(CInt(j)), aqtcolinfo)

                                ' Numeric letters map to coltype 2 and "d" to 9. Other letters
                                ' leave it at 0.
                                Select Case coltype
                                    Case "n", "e", "i", "l"
                                        c.coltype = 2
                                    Case "d"
                                        c.coltype = 9
                                End Select
                            End If


                            ' The title keeps the name from the file, even when the column's field
                            ' name was made unique above.
                            f.xgData.Columns.Item(CInt(j - 1)).Title = words(j)
                            f.xgData.Columns.Item(CInt(j - 1)).Width = aqt_colwidths(j)
                            f.xgData.Columns.Item(CInt(j - 1)).NullText = opt.null_display(db)

                            c = CType(querycols(CInt(j)), aqtcolinfo)
                            c.colname = words(j)
                            col = f.xgData.Columns.Item(CInt(j - 1))

                            col.Tag = c
                        Else

                            ' At the first column of each data row, a new row is added and
                            ' committed. rowcount records its index so the rest of that row's
                            ' cells can be filled.
                            If j - 1 = 0 Then
                                Dim rw As Xceed.Grid.DataRow = f.xgData.DataRows.AddNew()
                                rw.EndEdit()
                                rowcount = f.xgData.DataRows.Count - 1
                            End If

                            If isnullstring(words(j)) Then
                                words(j) = Nothing
                            End If

                            ccb = f.xgData.DataRows(rowcount).Cells(j - 1)
                            ' rowdata(j) holds the column's type letter captured from the names
                            ' row.
                            grid_set_cell_value(ccb, words(j), rowdata(j))
                        End If
                    Next j
                End If
            End If

            linecnt += 1
            If linecnt = 100 Then
                auto_size = True
                GridSetColWidth(f.xgData, opt.maxwidth(db), True, -1, False)

            End If

        Loop While Not line Is Nothing
        file_close(fp)

        If Not auto_size Then
            GridSetColWidth(f.xgData, opt.maxwidth(db), True, -1, False)
        Else
            GridSetColWidthH(f.xgData, opt.maxwidth(db))
        End If


        fetching_data = False
        GridApplyStyle(f.xgData, "", "AQT1")
        f.xgData.Visible = True

        xg_set_rowselector_width(f.xgData)
            ' The database is resolved again from the name read in the header, and dbg and the
            ' active flag follow that result.
            db = Databases.GetDBWithName(dbadata_dbname)
            If db Is Nothing Then
                dbadata_dbsactive = False
                dbg = Nothing
            Else
                dbg = db.db_group
                dbadata_dbsactive = True
            End If
            qinfo_Renamed = New query_info

            splitsql_queryinfo(db, sql, qinfo_Renamed, False, False)

        ' When the parsed SQL gives no table, the header's table fields are used: tab1 takes field
        ' 3 and tab1_quoted takes field 9.
        If Len(qinfo_Renamed.tab1) = 0 Then
            qinfo_Renamed.tab1 = tab_quoted
            qinfo_Renamed.tab1_quoted = tab1
        End If
        qinfo_Renamed.sql = sql

        set_info()
        set_buttons()

        dbadata_retrieved = True
        dbamdi.set_button_caption(f.sbutt, dbadata_caption, False)
        grid_set_options_xg(db, xgData, True)
        SetRowSelectorWidth(xgData)
        ' The same option value sets both minimum and maximum row height, so every row has a fixed
        ' height.
        ncols = opt.minheight(db)
        xgData.DataRowTemplate.MinHeight = ncols
        xgData.DataRowTemplate.MaxHeight = ncols
            ' A layout named in the header is applied only if its file exists, otherwise
            ' layout_file is cleared. The V8 layout name is cleared either way.
            If VB.Len(layoutname) > 0 Then

                show_layout = fileexists(layoutname, True)
                If show_layout Then
                apply_layout(layoutname, False, False, False, False)
                Else
                    layout_file = ""
                End If
            layout_fileV8 = ""
            set_layout_visible(show_layout)

        End If
            AfterLoad()
            is_retrieved_display = True

            ' The display is still shown without a database, with a warning that some functions
            ' may be unavailable.
            If db Is Nothing Then
                MsgBox("Cannot connect to database " & dbadata_dbname & ". Some functions of the results-display may not be available")
            End If
        Exit Function

' Reached on any runtime error. It closes the reader if it is open, shows the grid and clears
' fetching_data.
readerr:
        MsgBox("Error while reading file " & rowdata_file & vbCrLf & Err.Description)
        If Not fp Is Nothing Then fp.Close()
        grid_read = False
        f.xgData.Visible = True
        fetching_data = False

        Exit Function

' Reached when the header has a zero column count or zero line length.
invalid_file:

        MsgBox("Your file is not a valid Saved Results file")
        If Not fp Is Nothing Then fp.Close()
        grid_read = False
        f.xgData.Visible = True
        fetching_data = False

    End Function

    ''' <summary>
    ''' Copies every column and row of xg into this form's grid, taking column and parameter info
    ''' from q. It returns at once when xg has no columns.
    ''' </summary>
    Public Sub grid_copy_xg(ByRef xg As Xceed.Grid.GridControl, ByVal q As aqtquery)

        Dim i, inc As Short
        Dim coltype, visstr, str1, str2, coltitle, num_str As String

        On Error GoTo err_handler

        If dbug Then mod_trace("grid_copy", "", "", "", "", "", "", "", "")
        'if there are no columns, exit this sub
        If xg.Columns.Count < 1 Then Exit Sub

        querycols = q.Columns
        queryparms = q.Parms
        Me.Activate()
        doresize()


        ' inc is the source column count. It sets dbadata_colnum and bounds the cell copy loop
        ' below.
        inc = CShort(xg.Columns.Count)


        dbadata_colnum = inc
        grid_set_options_xg(db, xgData, True)
        grid_setup_xg(xgData, True, True, "simple")


        ' THE BELOW CODE IS ONLY FOR MULTIGRID/GRID handling


        xgData.DataRows.Clear()
        xgData.Columns.Clear()

        For Each col As Xceed.Grid.Column In xg.Columns
            coltype = grid_get_coltype(col)
            If col.Visible Then
                visstr = "t"
            Else
                visstr = "f"
            End If
            ' Each new column keeps the source field name and type. The date format and alignment
            ' are copied only for DateTime and Decimal columns.
            Dim newcol As New Xceed.Grid.Column(col.FieldName, col.DataType)
            xgData.Columns.Add(newcol)
            With newcol
                .Width = col.Width
                .Visible = col.Visible
                .Title = col.Title
                .NullText = col.NullText
                If col.DataType Is GetType(DateTime) Then
                    .FormatSpecifier = col.FormatSpecifier
                End If
                If col.DataType Is GetType(Decimal) Then
                    .HorizontalAlignment = col.HorizontalAlignment
                End If
                ' The new column carries the same Tag object as the source column.
                .Tag = col.Tag
            End With
        Next

        Dim rw As Xceed.Grid.DataRow
        Dim newrw As Xceed.Grid.DataRow
        Dim i2 As Short
        For Each rw In xg.DataRows
            newrw = xgData.DataRows.AddNew()
            ' Cells are copied by index, so column i of the new grid receives column i of the
            ' source.
            For i2 = 0 To inc - 1
                newrw.Cells(i2).Value = rw.Cells(i2).Value
                newrw.Height = opt.minheight.value
                newrw.EndEdit()
            Next
        Next
        SetRowSelectorWidth(xgData)
        GridApplyStyle(xgData, opt.stylesheet_name(db), "AQT1")

        ColumnManagerRow1.AllowColumnReorder = True

        AfterLoad()

        

        Exit Sub

err_handler:
        err_msg_simple("grid_copy", Err.Description, "")
    End Sub

End Class
