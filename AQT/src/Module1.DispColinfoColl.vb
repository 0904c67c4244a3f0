' Loads database metadata and query values into Xceed grids and an editor. disp_colinfo_coll turns
' a collection of row collections into grid rows: it formats each cell through the system query's
' column definitions, picks a row icon from the row's values and can collect table names into
' tabcoll. disp_colinfo_detail_xg lists the shared query_results row vertically, one grid row per
' result column. disp_colinfo_oneval_xg runs one SQL statement, joins the fetched values into one
' string and places it in query_results, a grid cell or the editor. All three show a wait cursor
' and reset it on an exit path that their error handlers also reach.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.Odbc
Imports Syncfusion.Windows.Forms.Edit
Imports aqtdbinterface


Partial Module Module1

#Region "Disp Results"


    ''' <summary>
    ''' Always returns startup, which stays 1; failures are reported through result. queryno selects
    ''' the system query whose cols supply titles, visibility and func transforms by 1-based column
    ''' position, and appendmode keeps existing rows and tabcoll entries.
    ''' </summary>
    Public Function disp_colinfo_coll(ByRef db As AQTDatabase, ByRef xg As Xceed.Grid.GridControl, ByVal incoll As Collection, ByRef queryno As Short, ByRef querycols As Collection, ByRef gridno As Short, ByRef objtype As String, ByRef result As String, ByVal stat As System.Windows.Forms.ToolStripItem, ByRef ca As Button, ByVal filter_Renamed As String, Optional ByVal tabcoll As Collection = Nothing, Optional ByVal appendmode As Boolean = False) As Short

        ' Displays content of incoll collection in grid gridno

        ' if tabcoll is present then it is used to return a collection of tables in the dbase.

        Dim startup As Short
        Dim errloc As String
        Dim resized As Boolean
		Dim j As Integer
		Dim colno As Short
		Dim tcoll As Collection
		Dim sqltext As String
		Dim grid_objtype As String
		Dim grid_icon As String
		Dim skip_icon As Boolean
		Dim tr As System.Drawing.Bitmap
		Dim serv As String
		Dim crec As ExSysQueryCol
		Dim wasascii As Boolean
		Dim coltitle As String
		Dim row As Integer
        Dim t As New aqttimer(2)
        Dim grd As AQTDBGroup
		Dim q As ExSysQuery
		Dim colwidths() As String
		Dim hastab As Integer
        Dim colstr() As String
        Dim cellret As Short

        ' allocate

        ReDim colwidths(1)

        ' The handler shows the error and copies it into result, then falls through into out1, so
        ' the cursor, cancel button, filter and column widths are still handled.
        On Error GoTo err_handler

        errloc = "disp_colinfo_coll"
        resized = False


        j = 0
        colno = 0
        sqltext = ""
        grid_objtype = ""
        grid_icon = ""
        tr = Nothing
        skip_icon = False
        serv = ""
        row = 0
        hastab = 0
        startup = 1

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        grd = db.db_group

        ' tabcoll is only cleared here and only filled in the row loop when not appending, so an
        ' append leaves the earlier table list as it was.
        If Not (tabcoll Is Nothing) And appendmode = False Then tabcoll.Clear()

        If dbug Then mod_trace(errloc, CStr(gridno), "", "", "", "", "", "", "")

        ' setup the grid
        ReDim colstr(1)

        result = ""
         With xg
            .Visible = False
         End With

         If appendmode = False Then xg.DataRows.Clear()

         stat.Text = "Loading data into grid..."
         DoEvents()

         If Not ca Is Nothing Then ca.Enabled = True

         ' Columns are rebuilt for a fresh load, or for an append into a grid that has no rows
         ' yet.
         If appendmode = False Or xg.DataRows.Count = 0 Then setup_system_grid_xg(xg, queryno, db, querycols, appendmode)


         ' colwidths receives per-column type info, which the cell loop reads at the same 1-based
         ' index as the value it formats.
         grid_coltype_info(xg, colwidths)

         grid_resize_rows_xg(xg, db)

         row = 0
         colno = querycols.Count

         wasascii = False

         q = Get_System_Query(db, queryno)
         ' hacky way to get the ascii column to be SORTABLE
         For Each crec In q.cols

             If crec.func = "ascii" Then wasascii = True

         Next

         ' When appending rows wider than the grid, missing columns are added. For example, with 5
         ' incoming columns, 3 grid columns and 4 query columns, column 4 takes its title from the
         ' query and column 5 becomes "Col5".
         If appendmode Then
             If colno > xg.Columns.Count Then

                 For j = (xg.Columns.Count + 1) To colno

                     If j <= q.cols.Count Then
                         crec = q.cols(j)
                         coltitle = crec.title
                     Else
                         coltitle = "Col" & j
                     End If

                     grid_setcols_xg(xg, coltitle, "", False, "s", "", "", True, "", True, "")

                 Next

                 grid_coltype_info(xg, colwidths)

             End If

             ' check for hidden flag.

             For j = 1 To Math.Min(colno, q.cols.Count)
                 crec = q.cols(j)
                 If crec.visible = True Then
                     If j <= xg.Columns.Count Then
                         xg.Columns(j - 1).Visible = True    ' arrays are 0 based
                     End If
                 End If
             Next

         End If

         ' Capping colno at the grid column count keeps cell writes inside the grid.
         If colno > xg.Columns.Count Then
             colno = xg.Columns.Count
         End If

         ' loop thru collection
         For Each tcoll In incoll

             If row = 0 Then
                 ' colstr is sized from the first row only, and values use indexes 1 to Count.
                 ReDim colstr(tcoll.Count())
             End If

             ' The check runs before each add, so at most DLIM + 1 rows are loaded.
             If row > DLIM Then
                 Exit For
             End If

             grid_objtype = ""
             ' cellret is the smaller of the grid width and the row size. For example, 6 columns
             ' and a 4-item row give 4 cells.
             cellret = colno

             If cellret > tcoll.Count Then cellret = tcoll.Count

             ' add row to grid

             t.BeforeEvent(1)

             With xg.DataRows.AddNew()

                 For j = 1 To cellret
                     ' Double quotes are stripped first, and the column's func transform is
                     ' applied only when the query defines one for that position and the value
                     ' exists.
                     colstr(j) = removechar(tcoll.Item(j), """", False)

                     If j <= q.cols.Count Then
                         crec = q.cols.Item(j)


                         If crec.func <> "" And Not colstr(j) Is Nothing Then
                             colstr(j) = do_func(db, colstr(j), crec.func)
                         End If
                     End If
                 Next


                 For j = 1 To cellret
                     grid_set_cell_value(.Cells(j - 1), colstr(j), colwidths(j))

                     If j = 1 Then ' do the icon
                         ' At j = 1 every cell of colstr is already filled, so the object type is
                         ' worked out from the whole row. serv caches the last type, so the icon
                         ' is looked up again only when the type changes, and tr is reset at that
                         ' point.
                         grid_objtype = get_objtype_fromgrid(grd, objtype, gridno, colstr)
                         .Tag = grid_objtype

                         If grid_objtype <> "" Then
                             If grid_objtype <> serv Or serv = "" Then
                                 grid_icon = grid_get_cell_icon_xg(grd, grid_objtype).ToLower
                                 serv = grid_objtype
                                 tr = Nothing
                             End If

                             grid_set_image(.Cells(0), grid_icon, tr)

                         End If

                         ' Each row adds one schematab, named from its first column and carrying
                         ' that row's icon.
                         If Not tabcoll Is Nothing And appendmode = False Then
                             Dim ts As New schematab
                             ts.tabname = colstr(1)
                             ts.imagename = grid_icon
                             tabcoll.Add(ts)
                         End If

                     End If

                 Next

                 ' commit record to database

                 .EndEdit()

             End With

             row += 1
             t.AfterEvent(1)

             ' Every 100 rows the UI gets a chance to repaint. At exactly row 100 the widths are
             ' sized once, and resized then selects GridSetColWidthH at the end.
             If (row Mod 100) = 0 Then System.Windows.Forms.Application.DoEvents()
             If row = 100 Then
                 resized = True
                 GridSetColWidth(xg, opt.maxwidthSys(db), False, -1, False)
             End If

         Next

        ' The normal path jumps past the handler to the shared exit code.
        GoTo out1

err_handler:
        err_msg_simple(errloc, Err.Description, "")
        result = Err.Description

out1:
		System.Windows.Forms.Cursor.Current = Cursors.Default
		If Not ca Is Nothing Then ca.Enabled = False
		System.Windows.Forms.Application.DoEvents()

		' apply a filter

		If Len(filter_Renamed) > 0 Then
			' hastab starts at 0, is passed to the filter and is then stored in xg.Tag.
			do_filter_xg(filter_Renamed, xg, stat, 0, hastab, "object", -1, -1, "")
		End If

		xg.Tag = hastab    ' record if we have a table in the datarowcollection

        t.BeforeEvent(2)

        If Not resized Then
            GridSetColWidth(xg, opt.maxwidthSys(db), False, -1, False)
        Else
            GridSetColWidthH(xg, opt.maxwidthSys(db))
        End If

        xg.CurrentRow = Nothing
        xg.Visible = True

        t.AfterEvent(2)

		' Timer event 1 measures row adding and event 2 measures the final resize.
		If dbug Then mod_trace(errloc & " " & t.GetElapsed & " addrows=" & t.EventTime(1) & " resize=" & t.EventTime(2), "", "", "", "", "", "", "", "")

		disp_colinfo_coll = startup

	End Function

	''' <summary>
	''' Reads the module-level query_results, query_results_rows and query_results_cols, which must
	''' be filled beforehand. sgrid is used only in tracing.
	''' </summary>
	Public Sub disp_colinfo_detail_xg(ByRef xg As Xceed.Grid.GridControl, ByRef sgrid As Boolean, ByRef stype As String, ByRef querycols As Collection)

        ' Displays detailed data in xg

        Dim resized As Boolean
        Dim j As Short
		Dim crec As aqtdbinterface.aqtcolinfo
		Dim errloc As String

		On Error GoTo err_handler

		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

		resized = False

		If dbug Then mod_trace("disp_colinfo_detail", CStr(sgrid), stype, "", "", "", "", "", "")


		' With no result rows the column count is forced to 0, so no grid rows are added and
		' query_results is not read.
		If query_results_rows = 0 Then query_results_cols = 0

		grid_resize_rows_xg(xg, Nothing)

		xg.DataRows.Clear()

		For j = 0 To query_results_cols - 1
			With xg.DataRows.AddNew()

				If xg.Columns.Count > 0 Then
					' querycols is 1-based, hence j + 1. When the grid has a single column, both
					' writes go to Cells(0) and the value replaces the name.
					crec = querycols.Item(j + 1)
					.Cells(0).Value = crec.colname
				End If

				.Cells(xg.Columns.Count - 1).Value = query_results(1, j + 1).ToString

				.EndEdit()

			End With

		Next


out1:
		resize_grid_xg(xg, 1.4)

		' Text-type details get word wrap and rows up to 1000 high.
		If stype = "T" Then
			xg.WordWrap = True
			xg.DataRowTemplate.MaxHeight = 1000
		End If

		System.Windows.Forms.Cursor.Current = Cursors.Default

		' resized is set only by the handler, so the error message appears after the grid has been
		' resized.
		If resized = True Then
			errloc = "disp_colinfo_detail"
			err_msg_simple(errloc, Err.Description, "")
		End If


		Exit Sub

err_handler:
		resized = True
		GoTo out1


	End Sub

    ''' <summary>
    ''' Where the text goes depends on gridno: 9 stores it in query_results(1, 1), otherwise it goes
    ''' to ec when an editor is passed, else to the first grid cell. The outcome message is left in
    ''' errmsg, and the return value is always 1.
    ''' </summary>
    Public Function disp_colinfo_oneval_xg(ByRef db As AQTDatabase, ByRef xg As Xceed.Grid.GridControl, ByRef sql As String, ByRef gridno As Short, ByRef sgrid As Boolean, ByRef result As String, ByRef stat As System.Windows.Forms.ToolStripStatusLabel, ByRef ca As Button, ByRef ec As Syncfusion.Windows.Forms.Edit.EditControl) As Short

        ' For querying contents of a stringcol or binary col... displays overall contents of one col to one row or display directly in the ec buffer 

        Dim skipfirst As Boolean
        Dim i As Short
        Dim colno As Short
        Dim cols As Short
        Dim colstr() As String
        Dim item As String
        Dim contquery As aqtquery = Nothing
        Dim maxlen As Long
        Dim startup As Short
        Dim isbinary As Boolean
        Dim rowno As Integer
        Dim ok As Boolean = False



        On Error GoTo err_handler

        rowno = 0
        i = 0
        skipfirst = False
        item = ""

        ' maxlen is both the limit handed to do_sql_new and the line cap applied to non-binary
        ' text.
        maxlen = 100000

        If dbug Then mod_trace("disp_colinfo_oneval", "", "", "", "", "", "", "", "")

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Passing an editor switches to binary mode, which skips the 30000-character and line
        ' caps.
        isbinary = Not (ec Is Nothing)

        startup = 1
        colno = 0


        do_sql_new(db, sql, maxlen, MAXCOLSLIMIT, Nothing, "P", ok, result, cols, False, stat, ca, contquery, True, False, False, False, False, Nothing, Nothing, True, False, 1, False, 1, False, False, False, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, "", Nothing)

        If Not ok Or cols = 0 Then
            errmsg = "Query failed with: " & result
            GoTo cleanup
        End If

        ReDim colstr(cols)


        ' query_results is allocated as 500 by 1 if it does not exist yet, so the gridno 9 store
        ' has a target.
        If query_results_col_limit = 0 Then
            query_results_col_limit = 1
            query_results_row_limit = 500
            ReDim query_results(query_results_row_limit, 1)
        End If

        ' if its a Sybase datebase, then get front 30K of text data in col 2

        If (db.aqt_type = "Y" Or db.aqt_type = "YY") And cols = 2 Then
            ' For Sybase types Y and YY with two columns, only the second column is appended.
            skipfirst = True
        Else
            query_results_cols = 1  ' its already in row 0 col 0
        End If


        ' loop thru result rows and get data...

        Do While (contquery.FetchOne(colstr, 10000, "", False, False, False, isbinary, False, False, "", "", "", True, False) = 0 And rowno < DLIM)

            rowno += 1

            If skipfirst Then
                item = item & colstr(2)

            Else
                ' colno stays 0, so each row appends only colstr(1).
                For i = 0 To colno
                    item = item & colstr(i + 1)
                Next
            End If

            If Not isbinary Then
                ' Exceeding 30000 characters stops fetching and goes straight to display with a
                ' truncation message; item itself is not shortened.
                If Len(item) > 30000 Then
                    errmsg = "Display truncated at 30000 bytes"
                    GoTo out2
                End If

                If rowno >= maxlen Then
                    errmsg = "Display truncated at " & CStr(maxlen) & " lines"
                    GoTo out2
                End If

            End If

            If (rowno Mod 10) = 0 Then System.Windows.Forms.Application.DoEvents()

        Loop

        If Len(result) > 0 Then errmsg = "Query failed with: " & result

out2:
        If gridno = 9 Then ' put it in the cell
            query_results(1, 1) = item
            GoTo cleanup
        ElseIf gridno = 3 Or gridno = 4 Then
            ' Line feeds become CRLF, then doubled CRs collapse. For example, "a" CR LF "b"
            ' becomes "a" CR CR LF "b" and then "a" CR LF "b" again.
            item = Replace(item, Chr(10), vbCrLf)
            item = Replace(item, vbCr & vbCr, vbCr)
        End If

out8:
        If isbinary Then
            ec.Text = item
            ec.MoveToBeginning()
        Else
            xg.WordWrap = True
            xg.TabStop = True
            ' The grid path writes into an existing first row, trims the text and makes the column
            ' editable.
            xg.DataRows(0).Cells(0).Value = Trim(item)
            xg.Columns(0).ReadOnly = False
        End If

cleanup:

        ' Resizing applies only when the text was shown in the grid.
        If gridno <> 9 And isbinary = False Then
            resize_grid_xg(xg, 1.4)
            grid_resize_rows_xg(xg, db)
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' The query is closed on every path that reaches cleanup, including failure and error.
        If Not (contquery Is Nothing) Then
            contquery.CloseQuery("disp_colinfo_oneval", True)
            contquery = Nothing
            If dbug Then mod_trace_spacer()
        End If

        ' errmsg keeps any failure or truncation message and is set to "Text displayed" only when
        ' empty.
        If errmsg = "" Then errmsg = "Text displayed"

        disp_colinfo_oneval_xg = startup
        Exit Function

err_handler:
        err_msg_simple("disp_colinfo_oneval", Err.Description, "")
        ' Clearing item before jumping to out8 empties the editor or grid cell, then cleanup still
        ' runs.
        item = ""
        GoTo out8

    End Function

#End Region


End Module
