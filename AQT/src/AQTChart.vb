' Holds one chart's settings and turns them into a drawn chart: the series list, the label column,
' an optional z-axis column, exclusion rules, top-N limits and header/footer text. get_data fills
' a private DataTable from either a SQL query or the visible rows of a grid. Column 0 of that
' table is the label, then one column per active series, then an optional "zaxis" column, then any
' bubble-size columns; each series records where its column landed. DrawChart rebuilds the
' control's series from the settings and calls ReloadData, whose load_series copies table rows
' into them. ToScript and FromScript write and read all settings as one "--aqt chart" line, which
' SaveChart embeds in the saved control state. get_data must run before DrawChart or ReloadData,
' because load_series reads the table and the column indexes that get_data sets.
Imports Xceed.Chart
Imports Xceed.Chart.Core
Imports Xceed.Chart.Standard
Imports Xceed.Chart.Utilities
Imports Xceed.Chart.GraphicsCore


''' <summary>
''' Keeps the chart definition and the loaded data table together, so the same object can draw,
''' reload, save and export one chart control.
''' </summary>
Friend Class AQTChart
    Public LabelColumnName As String = "" 'name of the column that is to be used as the label
    Public LabelColumnTitle As String = "" 'name of the column that is to be used as the label
    ''' <summary>
    ''' Index of the label column in the grid or the query's column list, set by get_data; the query
    ''' path treats 0 as "no label column chosen".
    ''' </summary>
    Private LabelColNumber As Short 'number of the column in the query to use as the label
    ''' <summary>
    ''' One-letter type code: "N" maps to Double, "D", "T" and "S" map to Date, and every other code
    ''' maps to String in the data table.
    ''' </summary>
    Public LabelColType As String = "" 'type of label column
    ''' <summary>
    ''' Built fresh by each successful get_data; load_series reads it by the column positions
    ''' recorded in the series and in ZAxisDataColNum.
    ''' </summary>
    Private datatab As DataTable
    ''' <summary>
    ''' CreateSeriesBar and CreateSeriesArea read this as "none", "clustered", "stacked" or
    ''' "stackedperc" once more than one series of that kind exists.
    ''' </summary>
    Public stacked_type As String = "" 'if series is bar, line, area or bubble, true if the series are to be side-by-side
    ''' <summary>
    ''' AQTChartSeries objects; inactive entries stay here but are skipped by chart_series_active
    ''' and chart_series_sorted, and SeqNo drives the sorted order.
    ''' </summary>
    Public chart_series As New Collection
    Public chartname As String = ""
    Public layoutfile As String = ""
    Public saveFileName As String
    Public sql As String = ""
    Public dbname As String = ""
    ''' <summary>
    ''' True makes get_data run the sql text against the database; False makes it copy rows from the
    ''' grid passed in.
    ''' </summary>
    Public get_data_from_sql As Boolean = False
    ''' <summary>
    ''' When Nothing, get_data_from_query looks the database up by dbname and stores it here for
    ''' later calls.
    ''' </summary>
    Public db As AQTDatabase
    ''' <summary>
    ''' Passed through to the query routine when the query runs; FromScript resets it when it
    ''' reloads the SQL settings.
    ''' </summary>
    Public querycols As Collection
    Public inc_labelnull As Boolean ' if a row contains a NULL in the label column, include in chart if true, leave out if false
    ''' <summary>
    ''' The user's request for a scaled X axis; SetScalingMode turns it into ScalingUsed only when
    ''' CanUseScaling also allows it.
    ''' </summary>
    Public ScalingSelected As Boolean = False
    ''' <summary>
    ''' Set only by SetScalingMode, and read by ReloadData to decide whether load_series sorts by
    ''' label and fills X values.
    ''' </summary>
    Private ScalingUsed As Boolean = False
    Public AxisDateFormat As Utilities.ValueFormat = Utilities.ValueFormat.Custom
    ''' <summary>
    ''' Taken from the date format option when the object is created; later changes to the option do
    ''' not reach it.
    ''' </summary>
    Public AxisCustomFormat As String = opt.date_format.value
    Public PreDefinedTextLayout As Short = 1
    Public ShowZaxis As Boolean = False
    ''' <summary>
    ''' Recomputed at the start of every get_data from ShowZaxis and CanUseZAxis, and cleared again
    ''' if no z-axis column is found.
    ''' </summary>
    Public ZAxisUsed As Boolean = False
    Public ZAxisColName As String = ""
    ''' <summary>
    ''' Grid or query index of the z-axis source column; 0 counts as "not found".
    ''' </summary>
    Private ZAxisColNum As Short = 0
    Private ZAxisColType As String = "0"
    ''' <summary>
    ''' Position of the "zaxis" column inside the data table, one past the last series column.
    ''' </summary>
    Private ZAxisDataColNum As Short = 0
    Friend ZAxisLabelAlignment As Core.PredefinedTextLayout = Core.PredefinedTextLayout.Vertical
    Public DataTime As String = "" 'date and time chart was generated, saved from the sql info text file
    ''' <summary>
    ''' AQTChartEx rules; SetExcludeCols maps each rule's column name to a data table index before
    ''' load_series tests the rows.
    ''' </summary>
    Public ExcludeVals As New Collection
    ''' <summary>
    ''' ChartAll False limits the chart to ChartNumVals points; ChartHighest makes load_series sort
    ''' descending by the first series column first.
    ''' </summary>
    Public ChartAll As Boolean = True
    Public ChartHighest As Boolean = False
    Public ChartNumVals As Integer = 20
    ''' <summary>
    ''' When the limit is hit, True sums the remaining rows into one extra point labelled
    ''' ExcludeOtherString; False stops adding points.
    ''' </summary>
    Public ExcludeUseOther As Boolean = True
    Public ExcludeOtherString As String = "Other"
    Public ChartCaption As String = ""
    ''' <summary>
    ''' Controls whether do_auto_label keeps or removes the generated footer.
    ''' </summary>
    Public autolabel As Boolean = True
    Public Cummulative As Boolean = False
    Public ExportFile As String = ""
    Public ExportImageSize As String = ""
    Public xaxis_logarithmic_scale As Boolean = False
    Public yaxis_logarithmic_scale As Boolean = False
    Public y2axis_logarithmic_scale As Boolean = False
    Public zaxis_logarithmic_scale As Boolean = False
    ''' <summary>
    ''' chart_label entries matched to the control's labels by position; Replace_All_Chart_Labels
    ''' rewrites control text from these templates.
    ''' </summary>
    Public labels As New Collection

    ''' <summary>
    ''' Seeds the labels collection from whatever labels the control already holds, so later
    ''' parameter replacement has templates to work from.
    ''' </summary>
    Public Sub New(ByRef chartcontrol As Xceed.Chart.ChartControl)
        LoadLabels(chartcontrol)
    End Sub

    ''' <summary>
    ''' Decides z-axis use first, because both data paths read ZAxisUsed to decide whether to add
    ''' the "zaxis" column. Returns "" on success or an error or warning text.
    ''' </summary>
    Public Function get_data(ByVal xc As Xceed.Chart.ChartControl, ByVal xg As Xceed.Grid.GridControl, _
                             ByVal stat As System.Windows.Forms.ToolStripStatusLabel, _
                             ByVal ca As System.Windows.Forms.Button, _
                             Optional ByVal abortbutton As System.Windows.Forms.ToolStripButton = Nothing, _
                             Optional ByVal getcols As Boolean = False) As String
        Dim m As String
        ' ZAxisUsed must be settled before the table is built; DrawChart later reads the same flag
        ' to set the depth axis mode.
        ZAxisUsed = ShowZaxis And CanUseZAxis(xc)
        If get_data_from_sql Then
            m = get_data_from_query(stat, ca, abortbutton, getcols)
            ' Only a fresh query stamps the time; grid data keeps whatever DataTime already holds,
            ' which do_auto_label then shows.
            DataTime = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Else
            m = get_data_from_grid(xg)
        End If
        ' The message is returned to the caller either way; in debug mode it is also logged.
        If m <> "" Then
            If dbug Then
                err_msg_debug("AQTChart>getdata", m, "")
            End If
        End If
        Return m
    End Function

    'get the data for the chart from the data grid
    Private Function get_data_from_grid(ByVal xg As Xceed.Grid.GridControl) As String
        ' Builds the data table from the grid's visible rows in their current sort order. It first
        ' resolves every needed column by title, returning at the first missing one, then defines
        ' the table columns, then copies cells. Any exception comes back as its message text.
        Try
            Dim datacolnum As Integer
            Dim i, j As Integer
            Dim col As Xceed.Grid.Column
            Dim msg As String = ""

            Dim chartseries As AQTChartSeries
            Dim sernum As Short = 0

            ' With no grid there is nothing to load; the empty return counts as success and leaves
            ' the previous table in place.
            If xg Is Nothing Then
                Return ""
            End If
            If xg.IsDisposed Then
                Return "Warning: data no longer available - Data Display window may have been closed"
            End If

            ' Uses SeqNo order so the table columns, and so the chart series, follow the user's
            ' ordering.
            Dim chart_series_active As Collection = chart_series_sorted()

            'find the column numbers of each of the data series and label columns
            For Each chartseries In chart_series_active
                ' Reset first so a series whose lookup fails does not keep an index from an
                ' earlier load.
                chartseries.DataColNo = -1
                col = get_data_from_grid_findcol(xg, chartseries.ColName, msg)
                If col IsNot Nothing Then
                    chartseries.DataColNo = col.Index
                    ' Series types come from the database-aware helper, which needs db; the label
                    ' type below uses col_type2 and needs no database.
                    chartseries.ColType = get_coltype_from_gridcol2(db, col)
                    sernum += 1
                Else
                    Return msg
                End If
            Next
            ' Reached only when there are no active series, because a failed lookup has already
            ' returned.
            If sernum = 0 Then
                Return "Select at least one Data column"
            End If

            ' A label column is required; a missing one ends the load with the lookup's message.
            LabelColNumber = 0
            col = get_data_from_grid_findcol(xg, LabelColumnName, msg)
            If col IsNot Nothing Then
                LabelColNumber = col.Index
                LabelColType = get_coltype_from_gridcol(col)
            Else
                Return msg
            End If

            ZAxisColNum = 0
            If ZAxisUsed Then
                col = get_data_from_grid_findcol(xg, ZAxisColName, msg)
                If col IsNot Nothing Then
                    ZAxisColNum = col.Index
                    ZAxisColType = get_coltype_from_gridcol(col)
                Else
                    Return "Zaxis " + msg
                End If
            End If
            ' A z-axis column at grid index 0 also switches the z axis off, because 0 doubles as
            ' "not found".
            ZAxisUsed = ZAxisUsed And (ZAxisColNum > 0)

            For Each chartseries In chart_series_active
                ' Size columns are looked up only for bubble series that name one; 0 means "use
                ' the default bubble size" in load_series.
                chartseries.bubble_sizecolno = 0
                If chartseries.SeriesType = "bubble" And chartseries.bubble_sizecol <> "" Then
                    col = get_data_from_grid_findcol(xg, chartseries.bubble_sizecol, msg)
                    If col IsNot Nothing Then
                        chartseries.bubble_sizecolno = col.Index
                    Else
                        Return "Size " + msg
                    End If
                End If
            Next

            ' Create a new DataTable.
            datatab = New DataTable

            ' Define the column set of the DataTable.
            Dim ccol As DataColumn
            ' The label column is always named "Label"; load_series and SetScalingMode rely on
            ' that name and on its position 0.
            ccol = New DataColumn("Label", get_system_type_from_coltype(LabelColType))
            datatab.Columns.Add(ccol)
            ' Counts table columns after the label. With two series, a z axis and one bubble size:
            ' series at 1 and 2, "zaxis" at 3, size at 4, and myrow gets indexes 0 to 4.
            datacolnum = 0
            For Each chartseries In chart_series_active
                i = chartseries.DataColNo
                Dim sername As String = xg.Columns.Item(i).Title
                ' DataTable column names must be unique, so a repeated title gets the current
                ' counter appended; two series both titled "Sales" become "Sales" and "Sales1".
                For Each dtcol As DataColumn In datatab.Columns
                    If sername = dtcol.ColumnName Then
                        sername = xg.Columns.Item(i).Title + datacolnum.ToString
                    End If
                Next
                ccol = New DataColumn(sername, xg.Columns.Item(i).DataType)
                datatab.Columns.Add(ccol)
                datacolnum += 1
                ' Records where this series's values sit in the table; load_series reads values by
                ' this index and not by SeqNo.
                chartseries.DataTableIndex = datacolnum
            Next
            ' The z-axis column is added after all series columns, so ZAxisDataColNum is one past
            ' the last series index.
            If ZAxisUsed Then
                ccol = New DataColumn("zaxis", get_system_type_from_coltype(ZAxisColType))
                datatab.Columns.Add(ccol)
                datacolnum += 1
                ZAxisDataColNum = datacolnum
            End If
            ' Bubble-size columns come last, and each bubble series records its own table index
            ' for load_series.
            For Each chartseries In chart_series_active
                chartseries.bubble_sizecolindex = 0
                If chartseries.bubble_sizecolno <> 0 Then
                    i = chartseries.bubble_sizecolno
                    Dim sername As String = xg.Columns.Item(i).Title
                    For Each dtcol As DataColumn In datatab.Columns
                        If sername = dtcol.ColumnName Then
                            sername = xg.Columns.Item(i).Title + datacolnum.ToString
                        End If
                    Next
                    i = chartseries.bubble_sizecolno
                    ccol = New DataColumn(sername, xg.Columns.Item(i).DataType)
                    datatab.Columns.Add(ccol)
                    datacolnum += 1
                    chartseries.bubble_sizecolindex = datacolnum
                End If
            Next

            ' Create a new Row array and add data into table.
            SetExcludeCols()
            ' One array is reused for every row; Rows.Add copies its values into a new row, so
            ' reusing it is harmless.
            Dim myrow(datacolnum) As Object

            ' Passing True returns rows in the grid's displayed sort order, and hidden rows are
            ' skipped, so the chart matches what the user sees.
            For Each dgrow As Xceed.Grid.DataRow In xg.GetSortedDataRows(True)
                If dgrow.Visible Then
                    i = LabelColNumber
                    ' "S" label values are turned into dates so the table's Date-typed label
                    ' column can hold them.
                    If LabelColType = "S" Then
                        myrow(0) = TimeStampToDate(dgrow.Cells(i).Value)
                    Else
                        myrow(0) = dgrow.Cells(i).Value
                    End If
                    ' j moves through the same sorted series order used to build the columns, so j
                    ' matches each series's DataTableIndex.
                    j = 0
                    For Each chartseries In chart_series_active
                        j += 1
                        myrow(j) = dgrow.Cells(chartseries.DataColNo).Value
                        If chartseries.bubble_sizecolindex > 0 Then
                            myrow(chartseries.bubble_sizecolindex) = dgrow.Cells(chartseries.bubble_sizecolno).Value
                        End If
                    Next
                    If ZAxisUsed Then
                        myrow(ZAxisDataColNum) = dgrow.Cells(ZAxisColNum).Value
                    End If
                    datatab.Rows.Add(myrow)
                End If
            Next dgrow
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    'get a column in a grid. If no column with the name is found, use the first visible column
    ' if there are no visible columns, use the first column with a matching name
    Private Function get_data_from_grid_findcol(ByVal xg As Xceed.Grid.GridControl, ByVal colname As String, ByRef msg As String) As Xceed.Grid.Column
        ' Matches the column title without regard to case and returns the first match; on no match
        ' it sets msg and returns Nothing.
        Dim col As Xceed.Grid.Column = Nothing
        Try
            For Each col In xg.Columns
                If StrComp(colname, col.Title, CompareMethod.Text) = 0 Then
                    Return col
                End If
            Next
            msg = "Column " + colname + " not found in grid"
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    'given a grid column, assume it is a string column type, and get its type
    Private Function get_coltype_from_gridcol(ByVal col As Xceed.Grid.Column) As String
        ' Type code 1 is used when the column carries no aqtcolinfo tag, and col_type2 turns it
        ' into the one-letter type.
        Dim [ctype] As Short = 1
        If col.Tag IsNot Nothing Then
            If TypeOf col.Tag Is aqtdbinterface.aqtcolinfo Then
                [ctype] = CType(col.Tag, aqtdbinterface.aqtcolinfo).coltype
            End If
        End If
        Return col_type2([ctype])
    End Function

    'given a db and a grid column, assume it is a string column type, and get its type
    Private Function get_coltype_from_gridcol2(ByVal db As AQTDatabase, ByVal col As Xceed.Grid.Column) As String
        ' Falls back to "CHAR" when there is no database or the lookup throws, so a series always
        ' gets some type.
        Dim s As String = "CHAR"
        Try
            Dim [ctype] As Short = 1
            If db Is Nothing Then
                Exit Try
            End If
            If col.Tag IsNot Nothing Then
                If TypeOf col.Tag Is aqtdbinterface.aqtcolinfo Then
                    [ctype] = CType(col.Tag, aqtdbinterface.aqtcolinfo).coltype
                End If
            End If
            s = col_type(db.db_group, [ctype], False)
        Catch ex As Exception
        End Try
        Return s
    End Function

    'convert an aqt coltype to a system type
    Private Function get_system_type_from_coltype(ByVal coltype As String) As System.Type
        ' Example: "N" gives Double, "S" gives Date, and an unknown code such as "C" gives String.
        Try
            Select Case coltype
                Case "N" : Return GetType(Double)
                Case "D", "T", "S" : Return GetType(Date)
                Case Else : Return GetType(String)
            End Select
        Catch ex As Exception
            Return GetType(String)
        End Try
    End Function

    'Get the data for the chart from the database
    Private Function get_data_from_query(ByVal stat As System.Windows.Forms.ToolStripStatusLabel, ByVal ca As System.Windows.Forms.Button, ByVal abortbutton As System.Windows.Forms.ToolStripButton, Optional ByVal getcols As Boolean = False) As String
        ' Runs the chart's SQL and builds the same table layout as the grid path, reading values
        ' as strings fetched one row at a time. With getcols True it stops after the query runs,
        ' before any table work. Every failure path jumps to exitit, which closes the query and
        ' returns msg.
        Dim j As Integer
        Dim colnum, collabel, datacolnum As Integer
        Dim msg As String = ""
        Dim q As aqtdbinterface.aqtquery = Nothing
        Dim ctxt As aqtdbinterface.aqtcolinfo
        Dim rv As Short
        Dim sqlok As Boolean
        Dim chartseries As AQTChartSeries
        Dim sernum As Short = 0
        Dim funcname As String = "AQTChart.get_data_from_query"
        Dim mypctdone As String = ""

        Try
            ' Looks the database up by name only once; with getcols True a missing database ends
            ' quietly with an empty message.
            If db Is Nothing Then
                db = get_db(dbname)
                If db Is Nothing Then
                    If getcols = False Then
                        If dbname = "" Then
                            msg = "Error: no database defined for this Chart"
                        Else
                            msg = "Error: you are not connected to database " + dbname
                        End If
                    End If
                    GoTo exitit
                End If
            End If

            j = 0 'the number of columns that are to read
            Dim eoln As String = Chr(10)
            ' Splits the SQL on line feeds. Lines that isaqtcomm recognises are run through
            ' interpret_aqtcomm before the query; all other lines are joined back into the SQL
            ' that is sent.
            Dim s As Collection = splitup_line_coll(sql, eoln, True, False, False, "", False, False, False, False, False)
            Dim newsql As String = ""
            For Each a As String In s
                If isaqtcomm(a) Then
                    ' Special-command lines may end with a carriage return left over from the
                    ' split; it is removed before the line is interpreted.
                    eoln = Chr(13)
                    a = remove_last_char(a, eoln)
                    mypctdone = interpret_aqtcomm(a, db, db, mypctdone, stat, ca, abortbutton, Nothing)
                Else
                    eoln = Chr(10)
                    newsql = concat(newsql, a, eoln)
                End If
            Next

            ' getcols passes "C" and a normal load passes "P" to the query call.
            Dim isaddrownum As String
            If getcols Then
                isaddrownum = "C"
            Else
                isaddrownum = "P"
            End If
            do_sql_new(db, newsql, opt.maxrows(db), 1000, Nothing, isaddrownum, _
                                sqlok, mypctdone, j, False, stat, ca, q, True, False, False, False, False, _
                                Nothing, Nothing, False, False, 1, False, 1, False, False, False, False, True, False, False, False, _
                                Nothing, False, False, Nothing, "", querycols, Nothing, abortbutton, Nothing, Nothing, "", Nothing)
            ' When the query fails, mypctdone carries the error text that becomes the result.
            If Not sqlok Then
                msg = mypctdone  'the returned message
                GoTo exitit
            End If

            ' Column-only calls return here, before the series and label lookups.
            If getcols Then
                Return ("")
            End If

            Dim seriescols(chart_series.Count()) As Short

            ' Series resolve in insertion order here, not SeqNo order; this is consistent because
            ' load_series reads each series by its DataTableIndex.
            For Each chartseries In chart_series_active()
                colnum = 0
                ctxt = get_data_from_query_findcol(q, chartseries.ColName, msg)
                If ctxt IsNot Nothing Then
                    chartseries.DataColNo = ctxt.ColNo
                    ' Unlike the grid path, a missing series column makes msg the lookup's message
                    ' and the load stops through exitit.
                    chartseries.ColType = col_type(db.db_group, ctxt.coltype, False)
                    sernum += 1
                Else
                    GoTo exitit
                End If
            Next
            If sernum = 0 Then
                msg = "Select at least one Data column"
                GoTo exitit
            End If

            LabelColNumber = 0
            ctxt = get_data_from_query_findcol(q, LabelColumnName, msg)
            If ctxt IsNot Nothing Then
                LabelColNumber = ctxt.ColNo
                LabelColType = col_type2(ctxt.coltype)
            Else
                GoTo exitit
            End If
            ' A label found at column number 0 is treated the same as no label selected.
            If LabelColNumber = 0 Then
                msg = "Select a Label column"
                GoTo exitit
            End If

            ZAxisColNum = 0
            If ZAxisUsed Then
                ctxt = get_data_from_query_findcol(q, ZAxisColName, msg)
                If ctxt IsNot Nothing Then
                    ZAxisColNum = ctxt.ColNo
                    ZAxisColType = col_type2(ctxt.coltype)
                Else
                    GoTo exitit
                End If
            End If
            ' Mirrors the grid path: a z-axis column number of 0 switches the z axis off.
            ZAxisUsed = ZAxisUsed And (ZAxisColNum > 0)

            For Each chartseries In chart_series_active()
                chartseries.bubble_sizecolno = 0
                If chartseries.SeriesType = "bubble" And chartseries.bubble_sizecol <> "" Then
                    ctxt = get_data_from_query_findcol(q, chartseries.bubble_sizecol, msg)
                    If ctxt IsNot Nothing Then
                        chartseries.bubble_sizecolno = ctxt.ColNo
                    Else
                        msg = "Size " + msg
                        GoTo exitit
                    End If
                End If
            Next

            ' Create a new DataTable.
            datatab = New DataTable

            ' Define the column set of the DataTable.
            Dim ccol As DataColumn
            ' The table layout matches get_data_from_grid: Label at 0, series columns, then zaxis,
            ' then bubble sizes.
            ccol = New DataColumn("Label", get_system_type_from_coltype(LabelColType))
            datatab.Columns.Add(ccol)
            datacolnum = 0
            For Each chartseries In chart_series_active()
                collabel = chartseries.DataColNo
                ' ColNo from the lookup is used as the index into q.Columns to get the name and
                ' type for the table column.
                ctxt = q.Columns(collabel)
                Dim sername As String = ctxt.colname
                For Each dtcol As DataColumn In datatab.Columns
                    If sername = dtcol.ColumnName Then
                        ' Same duplicate handling as the grid path: a repeated query column name
                        ' gets the running counter appended.
                        sername = ctxt.colname + datacolnum.ToString
                    End If
                Next
                ' Series column types come from the query's own type code through
                ' GetSystemTypeFromColtype, not the one-letter helper used for the label.
                ccol = New DataColumn(sername, GetSystemTypeFromColtype(ctxt.coltype))
                datatab.Columns.Add(ccol)
                datacolnum += 1
                chartseries.DataTableIndex = datacolnum
            Next
            If ZAxisUsed Then
                ccol = New DataColumn("zaxis", get_system_type_from_coltype(ZAxisColType))
                datatab.Columns.Add(ccol)
                datacolnum += 1
                ZAxisDataColNum = datacolnum
            End If
            For Each chartseries In chart_series_active()
                chartseries.bubble_sizecolindex = 0
                If chartseries.bubble_sizecolno <> 0 Then
                    collabel = chartseries.bubble_sizecolno
                    ctxt = q.Columns(collabel)
                    Dim sername As String = ctxt.colname
                    For Each dtcol As DataColumn In datatab.Columns
                        If sername = dtcol.ColumnName Then
                            sername = ctxt.colname + datacolnum.ToString
                        End If
                    Next
                    ccol = New DataColumn(sername + datacolnum.ToString, GetSystemTypeFromColtype(ctxt.coltype))
                    datatab.Columns.Add(ccol)
                    datacolnum += 1
                    chartseries.bubble_sizecolindex = datacolnum
                End If
            Next

            ' Create a new Row array and add data into table.
            SetExcludeCols()
            ' rowval is sized from j as the query call left it, and is refilled by each FetchOne
            ' call.
            Dim myrow(datacolnum) As Object
            Dim rowval(j) As String
            rv = q.FetchOne(rowval, 1000, Nothing, False, False, False, False, False, True, "", "", "", False, False)  'get row of the query
            ' FetchOne returns 0 while it delivers a row; any other value ends the loop.
            Do Until rv <> 0
                If LabelColType = "S" Then
                    ' As in the grid path, timestamp labels become dates before going into the
                    ' Date-typed Label column.
                    myrow(0) = TimeStampToDate(rowval(LabelColNumber))
                Else
                    myrow(0) = rowval(LabelColNumber)
                End If
                For Each chartseries In chart_series_active()
                    ' Each value goes to the series's own DataTableIndex, taken from rowval at the
                    ' series's query column number.
                    colnum = chartseries.DataTableIndex
                    collabel = chartseries.DataColNo
                    myrow(colnum) = rowval(collabel)
                    If chartseries.bubble_sizecolindex > 0 Then
                        myrow(chartseries.bubble_sizecolindex) = rowval(chartseries.bubble_sizecolno)
                    End If
                Next
                If ZAxisUsed Then
                    myrow(ZAxisDataColNum) = rowval(ZAxisColNum)
                End If
                datatab.Rows.Add(myrow)
                rv = q.FetchOne(rowval, 1000, Nothing, False, False, False, False, False, True, "", "", "", False, False)  'get row of the query
            Loop
            ' Success closes the query here; failures close it at exitit.
            q.CloseQuery(funcname, True)
            Return ("")
        Catch ex As Exception
            msg = ex.Message
        End Try
' Shared exit for every failure: the query is closed if it was opened and msg goes back to the
' caller.
exitit:
        'close the query if it's not already closed
        If q IsNot Nothing Then
            q.CloseQuery(funcname, True)
        End If
        Return ((msg))
    End Function

    'given the name of a column, find the query column info
    Private Function get_data_from_query_findcol(ByVal q As aqtdbinterface.aqtquery, ByVal colname As String, ByRef msg As String) As aqtdbinterface.aqtcolinfo
        ' Case-insensitive match on the query's column names; on no match msg explains it and
        ' Nothing is returned.
        Try
            For Each colinfo As aqtdbinterface.aqtcolinfo In q.Columns
                If StrComp(colname, colinfo.colname, CompareMethod.Text) = 0 Then
                    Return colinfo
                End If
            Next
            msg = "Column " + colname + " cannot be found in the query"
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Rebuilds every chart series object from the series settings, sets up the axes, then reloads
    ''' the data. Needs at least one chart in the control, and table data from get_data for the
    ''' reload to show anything.
    ''' </summary>
    Public Sub DrawChart(ByVal xc As Xceed.Chart.ChartControl)

        If xc Is Nothing Then Exit Sub
        If xc.Charts.Count = 0 Then Exit Sub

        Dim chartseries As AQTChartSeries
        Dim pctdone As Short
        Dim mychart As Core.Chart = xc.Charts(0)

        'force the control to not be 3d if were in 64 bit mode
        If is_64bit_mode() Then
            If Chart3D(xc) Then
                Chart3D(xc) = False
            End If
        End If

        pctdone = 0
        'save the settings of all of the existing chart series, and make the series null
        Dim masterseries As AQTChartSeries = Nothing
        ' Existing series store their current look back into their settings. A new series with no
        ' chart object copies settings once from the first series that has one, then is marked
        ' Init so the copy is not repeated.
        For Each chartseries In chart_series
            If chartseries.Series IsNot Nothing Then
                chartseries.SaveSeriesInfo(xc)
                If masterseries Is Nothing Then
                    masterseries = chartseries
                End If
            Else
                If chartseries.Init = False Then
                    chartseries.CopyFrom(masterseries)
                    chartseries.Init = True
                End If
            End If
            ' Every series loses its chart object here; the loop below creates new ones only for
            ' active series.
            chartseries.Series = Nothing
        Next

        'remove the old chart series and initialize the xaxis
        Dim ax As Axis = mychart.Axes(Core.StandardAxis.PrimaryX)
        mychart.Series.Clear()
        ax.Labels.Clear()
        ' Automatic labels are off because load_series adds one X-axis label per plotted row
        ' itself.
        ax.DimensionScale.AutoLabels = False
        ax.SetPredefinedTextLayout(Me.PreDefinedTextLayout)
        ' Shifts the primary Y title 50 units left and the secondary Y title 50 units right,
        ' keeping each title's vertical offset.
        CType(mychart.Axes(Core.StandardAxis.PrimaryY), Axis).TitleText.Offset = New System.Drawing.Point(-50, CInt(CType(mychart.Axes(Core.StandardAxis.PrimaryY), Axis).TitleText.Offset.Y))
        CType(mychart.Axes(Core.StandardAxis.SecondaryY), Axis).TitleText.Offset = New System.Drawing.Point(50, CInt(CType(mychart.Axes(Core.StandardAxis.SecondaryY), Axis).TitleText.Offset.Y))

        For Each chartseries In chart_series_sorted()
            Dim chartObject As Core.Series = Nothing
            pctdone += 1
            ' A series with no type takes the type of the first series already created in this
            ' pass, or "bar" if it is the first.
            If chartseries.SeriesType = "" Then
                If mychart.Series.Count > 0 Then
                    chartseries.SeriesType = GetSeriesType(mychart.Series(0))
                Else
                    chartseries.SeriesType = "bar"
                End If
            End If
            ' An unrecognised type leaves chartObject Nothing; that series then has no chart
            ' object and the axis step below is skipped.
            Select Case chartseries.SeriesType
                Case "bar" : chartObject = CreateSeriesBar(xc, mychart, chartseries)
                Case "pie" : chartObject = CreateSeriesPie(xc, mychart, chartseries)
                Case "line" : chartObject = CreateSeriesLine(xc, mychart, chartseries, ZAxisUsed)
                Case "area" : chartObject = CreateSeriesArea(xc, mychart, chartseries)
                Case "point" : chartObject = CreateSeriesPoint(xc, mychart, chartseries, ZAxisUsed)
                Case "bubble" : chartObject = CreateSeriesBubble(xc, mychart, chartseries, ZAxisUsed)
            End Select
            chartseries.Series = chartObject
            If chartObject IsNot Nothing Then chartObject.Name = chartseries.SeriesTitle
            SetLegend(xc.Legends(0), chartseries)
            'need to set it again, because New 3D series do Not take over the angles of the current series.
            If chartObject Is Nothing Then
            ElseIf chartseries.ShowOnRightAxis Then
                chartObject.DisplayOnAxis(Core.StandardAxis.PrimaryY, False)
                chartObject.DisplayOnAxis(Core.StandardAxis.SecondaryY, True)
            Else
                chartObject.DisplayOnAxis(Core.StandardAxis.PrimaryY, True)
                chartObject.DisplayOnAxis(Core.StandardAxis.SecondaryY, False)
            End If
            chartseries.shadow = chartseries.HasShadow
        Next

        ' Runs after all series exist, because it reads each series's axis placement and name.
        SetAxisTitles(mychart, True, True)
        ' Sets ScalingUsed, which ReloadData passes to load_series, so it must run before
        ' ReloadData.
        SetScalingMode(ax, xaxis_logarithmic_scale)

        ' The depth axis becomes numeric only when z values are in use; otherwise it spreads
        ' series by dimension.
        If ZAxisUsed Then
            xc.Charts(0).Axis(Core.StandardAxis.Depth).ScaleMode = Core.AxisScaleMode.Numeric
            xc.Charts(0).Axis(Core.StandardAxis.Depth).SetPredefinedTextLayout(ZAxisLabelAlignment)
        Else
            xc.Charts(0).Axis(Core.StandardAxis.Depth).ScaleMode = Core.AxisScaleMode.Dimension
        End If
        ReloadData(xc)

    End Sub

    ''' <summary>
    ''' Keeps a generated footer in step with the settings. Example: ChartAll False, ChartHighest
    ''' True and ChartNumVals 20 give "Top 20 values charted. Chart generated at " followed by the
    ''' time. With autolabel off, the footer is removed.
    ''' </summary>
    Public Sub do_auto_label(ByVal xc As Xceed.Chart.ChartControl)
        Dim label As ChartLabel
        If autolabel Then
            Dim labeltext As String = ""
            If Not ChartAll Then
                If ChartHighest Then
                    labeltext = "Top"
                Else
                    labeltext = "First"
                End If
                labeltext += " " + ChartNumVals.ToString() + " values charted. "
            End If

            Dim gentime As String = DataTime
            ' Grid-based charts that were never stamped show the current time instead.
            If gentime = "" Then gentime = Now.ToString("yyyy-MM-dd HH:mm:ss")
            labeltext += "Chart generated at " & gentime
            ' The generated footer is found by its tab size of 1, which is set below. Other labels
            ' must keep a different tab size or they would be mistaken for it.
            label = GetFooterAuto(xc)
            If label Is Nothing Then
                ' A new footer gets no backplane and a 10-point regular font; an existing one
                ' keeps its look and only gets new text.
                label = xc.Labels.AddFooter(labeltext)
                label.TextProps.Backplane.Visible = False
                label.TextProps.Font = New Font(label.TextProps.Font.FontFamily, 10, FontStyle.Regular)
            End If
            label.Text = labeltext
            label.TextProps.TabSizeInSpaces = 1
        Else
            label = GetFooterAuto(xc)
            If label IsNot Nothing Then
                xc.Labels.RemoveAsReferense(label)
            End If
            xc.Tag = Nothing
        End If

    End Sub

    ''' <summary>
    ''' "3D" here means the OpenGL render device; setting it False switches to GDI+ rather than
    ''' changing any chart property.
    ''' </summary>
    Default Public Property Chart3D(ByVal xc As Xceed.Chart.ChartControl) As Boolean
        Get
            Return (xc.Settings.RenderDevice = GraphicsCore.RenderDevice.OpenGL)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                xc.Settings.RenderDevice = GraphicsCore.RenderDevice.OpenGL
            Else
                xc.Settings.RenderDevice = GraphicsCore.RenderDevice.GDIPlus
            End If
        End Set
    End Property

    Public Sub SetLegend(ByRef legend As Xceed.Chart.Core.Legend, ByVal cs As AQTChartSeries)
        Try
        Catch ex As Exception
            err_msg_simple("AQTChart > SetLegend: ", ex.Message, "")
        End Try
    End Sub

    Public Sub SaveLegend(ByRef legend As Xceed.Chart.Core.Legend)

    End Sub

    ''' <summary>
    ''' The new series gets SeqNo one past the current count, so it sorts last; it is active or not
    ''' according to AQTChartSeries defaults.
    ''' </summary>
    Public Function AddSeries(ByVal ColumnName As String, ByVal SeriesType As String) As AQTChartSeries
        Dim chartseries As New AQTChartSeries(ColumnName, SeriesType, chart_series.Count() + 1)
        chart_series.Add(chartseries)
        Return chartseries
    End Function

    'reload through the data, getting the values for each series
    Public Function ReloadData(ByVal xc As Xceed.Chart.ChartControl) As Integer
        Dim numvals As Integer = 0
        If xc.Charts.Count > 0 Then
            Dim mychart As Core.Chart = xc.Charts.Item(0)
            load_series(mychart, LabelColType, ScalingUsed)
            numvals = GetNumValues(mychart)
            do_auto_label(xc)
            Replace_All_Chart_Labels(xc)
        End If
        Return (numvals)
    End Function

    ''' <summary>
    ''' Counts the labels of the first series; Charts(0) must exist.
    ''' </summary>
    Public Function NumPoints(ByVal xc As Xceed.Chart.ChartControl) As Integer
        If xc.Charts(0).Series.Count > 0 Then
            Dim series As Core.Series
            series = xc.Charts(0).Series.Item(0)
            Return series.Labels.Count
        End If
        Return (0)
    End Function

    Private Sub load_series_unused(ByVal xc_chart As Xceed.Chart.Core.Chart, ByVal series As Core.Series, ByVal seriesnumber As Short)
        Dim labels As Core.DataSeries = series.Labels
        Dim values As Core.DataSeries = series.Values
        labels.Clear()
        values.Clear()
        xc_chart.Axes(Core.StandardAxis.PrimaryX).labels.clear() 'remove all labels from the x axisn
        Dim series_info As AQTChartSeries = GetSeriesWithSeqNo(seriesnumber)

        Dim add_null As Boolean
        Dim datalabel As String
        Dim datavalue As Object
        Dim otherval As Double = 0
        For Each row As System.Data.DataRow In datatab.Rows
            'The indexer either accepts an integer or a string
            If row.IsNull(0) Then
                If inc_labelnull Then
                    datalabel = "NULL"
                Else
                    Continue For
                End If
            Else
                datalabel = row.Item(0).ToString
            End If

            If row.IsNull(seriesnumber) Then
                If series_info.ShowNulls Then
                    datavalue = 0
                Else
                    Continue For
                End If
            Else
                datavalue = row.Item(seriesnumber)
                If add_null Then Continue For
            End If

            values.Add(datavalue)
            labels.Add(datalabel)
            xc_chart.Axes(Core.StandardAxis.PrimaryX).Labels.add(datalabel)
        Next

        'are there additional points for this series to be included in an other value
        If otherval > 0 Then
            datalabel = "Other"
            labels.Add(datalabel)
            values.Add(otherval)
            xc_chart.Axes(Core.StandardAxis.PrimaryX).Labels.add(datalabel)
        End If

    End Sub

    Private Sub load_series_old(ByVal xc_chart As Xceed.Chart.Core.Chart, ByVal chartseries As AQTChartSeries)
        Dim labels As Core.DataSeries
        Dim values As Core.DataSeries
        Dim datalabel As String
        Dim datavalue As Object = Nothing
        Dim series As Core.Series = chartseries.Series
        If series Is Nothing Then Exit Sub

        labels = series.Labels
        values = series.Values
        Dim xvalues As Core.DataSeries = Nothing
        Dim line As Core.LineSeries = Nothing
        If TypeOf series Is Core.LineSeries Then
            'create the date axis
            line = CType(series, Core.LineSeries)
            CType(line, Core.XYScatterSeries).UseXValues = True
            xvalues = CType(line, Core.XYScatterSeries).XValues
        End If

        'remove the old points in the series
        labels.Clear()
        values.Clear()
        xc_chart.Axes(Core.StandardAxis.PrimaryX).labels.clear() 'remove all labels from the x axisn
        Dim otherval As Double = 0
        Dim i As Short = chartseries.DataTableIndex

        For Each row As System.Data.DataRow In datatab.Rows
            'The indexer either accepts an integer or a string
            If row.IsNull(0) Then
                If inc_labelnull Then
                    datalabel = "NULL"
                Else
                    Continue For
                End If
            Else
                datalabel = row.Item(0).ToString
            End If

            labels.Add(datalabel)

            values.Add(datavalue)

            If line IsNot Nothing And ScalingSelected Then
                If IsDate(datalabel) Then
                    Dim val As Date
                    val = CDate(datalabel)
                    xvalues.Add(val.ToOADate)
                End If
            End If
            xc_chart.Axes(Core.StandardAxis.PrimaryX).Labels.add(datalabel)
        Next

        'are there additional points for this series to be included in an other value
        If otherval > 0 Then
            datalabel = "Other"
            labels.Add(datalabel)
            values.Add(otherval)
            xc_chart.Axes(Core.StandardAxis.PrimaryX).Labels.add(datalabel)
        End If

    End Sub

    'reload through the data, getting the values for each series
    Private Sub load_series(ByVal xc_chart As Xceed.Chart.Core.Chart, ByVal lblcoltype As String, ByVal doingscale As Boolean)
        Try
            Dim anaxisvalue As String
            Dim dataval As Object
            Dim cumval() As Object
            Dim otherval() As Double
            Dim series As Core.Series
            Dim chartseries As AQTChartSeries
            Dim pctdone As Short
            Dim sernum As Short
            Dim numvals As Integer = 0
            Dim dokip As Boolean = False
            ' A DataView allows sorting without reordering datatab itself.
            Dim dv As New DataView(datatab)
            Dim found_values As Boolean = False
            ' This local shadows the field and holds only active series, in insertion order.
            Dim chart_series As Collection = chart_series_active()

            series = Nothing
            If chart_series.Count = 0 Then
                Exit Sub
            End If

            'setup the temporary arrays
            sernum = 0
            ' cumval is indexed by DataTableIndex; with series at table indexes 1 and 2, sernum
            ' ends at 2 and cumval gets indexes 0 to 3.
            For Each chartseries In chart_series
                If chartseries.DataTableIndex > sernum Then
                    sernum = chartseries.DataTableIndex
                End If
            Next
            ReDim cumval(sernum + 1)
            ' With scaling, rows go in ascending label order so the X values grow steadily;
            ' get_data always names column 0 "Label".
            If doingscale Then
                If dv.Table.Columns(0).ColumnName.ToLower = "label" Then
                    dv.Sort = String.Format("{0} {1}", dv.Table.Columns(0).ColumnName, "ASC")
                End If
            End If

            ' otherval is indexed by series position starting at 0, so the first active series
            ' sums into otherval(0).
            ReDim otherval(chart_series.Count())
            For pctdone = 1 To chart_series.Count() 'this is the array of extra points to be shown as other
                otherval(pctdone) = 0
            Next

            'remove the old points in the series
            For Each chartseries In chart_series
                series = chartseries.Series
                If series IsNot Nothing Then
                    series.Labels.Clear()
                    series.Values.Clear()
                    'create the date axis
                    If doingscale Then
                        If TypeOf series Is Core.LineSeries Then
                            Dim line As Core.LineSeries = CType(series, Core.LineSeries)
                            CType(line, Core.XYScatterSeries).UseXValues = True
                            CType(line, Core.XYScatterSeries).XValues.Clear()
                        End If
                        If TypeOf series Is Core.AreaSeries Then
                            Dim line As Core.AreaSeries = CType(series, Core.AreaSeries)
                            CType(line, Core.XYScatterSeries).UseXValues = True
                            CType(line, Core.XYScatterSeries).XValues.Clear()
                        End If
                    End If
                End If
            Next
            xc_chart.Axes(Core.StandardAxis.PrimaryX).labels.clear() 'remove all labels from the x axisn

            ' Top-N sorts by the first series column, descending, so the largest values come
            ' first; this replaces the label sort set above.
            If ChartHighest Then
                'sort the rows by the first data column
                If dv.Table Is Nothing Then
                    err_msg_simple("load_series", "Error loading chart data", "")
                    Return
                End If
                If dv.Table.Columns.Count < 2 Then
                Else
                    ' The column name is bracketed so titles with spaces or symbols still sort.
                    dv.Sort = String.Format("[{0}] {1}", dv.Table.Columns(1).ColumnName, "DESC")
                End If
            End If

            For Each drv As DataRowView In dv
                sernum = 0
                found_values = False
                ' Any matching rule drops the whole row. A rule whose column was not found (index
                ' -1) is ignored, and a null value never matches.
                For Each xval As AQTChartEx In ExcludeVals
                    Dim col As Short = xval.ExcludeColno
                    If col >= 0 Then
                        dataval = drv(col)
                        If TypeOf dataval Is DBNull Then
                            'if no data, just add it
                        Else
                            If ExcludeDataVal(dataval, xval) Then
                                GoTo nextrow
                            End If
                        End If
                    End If
                Next

                ' A null label becomes the text "NULL" when inc_labelnull is set; otherwise the
                ' row is skipped.
                If TypeOf drv(0) Is DBNull Then
                    If inc_labelnull Then
                        anaxisvalue = "NULL"
                    Else
                        Continue For
                    End If
                Else
                    anaxisvalue = drv(0).ToString
                End If
                anaxisvalue = format_value(anaxisvalue, lblcoltype)
                ' numvals counts only rows that passed the exclusion and null-label checks, so the
                ' limit applies to rows actually charted.
                numvals += 1

                ' Example with ChartNumVals 20: rows 1 to 20 are plotted; from row 21,
                ' ExcludeUseOther True sums each series into otherval, and False ends the loop.
                If Not ChartAll Then
                    If numvals > ChartNumVals Then
                        If ExcludeUseOther Then
                            found_values = True
                        Else
                            Exit For
                        End If
                    End If
                End If

                ' Rows that go into "Other" get no X-axis label of their own.
                If Not found_values Then
                    xc_chart.Axes(Core.StandardAxis.PrimaryX).Labels.add(anaxisvalue)
                End If

                'add the values
                For Each chartseries In chart_series
                    series = chartseries.Series
                    ' If any active series has no chart object, loading stops here and points
                    ' already added are kept.
                    If series Is Nothing Then
                        Exit Sub
                    End If
                    Dim i As Short = chartseries.DataTableIndex
                    dataval = drv(i)
                    ' Null values plot as 0 and add 0 to cumulative and "Other" totals.
                    If TypeOf dataval Is DBNull Then
                        dataval = 0
                    End If

                    If found_values Then
                        ' Val turns the value into a number for the "Other" total; dokip records
                        ' that an "Other" point is needed.
                        otherval(sernum) += Val(dataval)
                        dokip = True
                    Else
                        series.Interactivity.TooltipMode = Core.SeriesTooltipMode.AttachedData
                        series.Interactivity.TooltipFormat = "<label>"

                        ' The running total is kept per table column; values 5, 3, 4 plot as 5, 8,
                        ' 12.
                        If Cummulative Or chartseries.cummulative Then
                            If cumval(i) IsNot Nothing Then
                                dataval = dataval + cumval(i)
                            End If
                            cumval(i) = dataval
                        End If
                        series.Values.Add(dataval)
                        series.Labels.Add(anaxisvalue)
                        ' The label is turned into a number (a date becomes its OLE Automation
                        ' value) so the series plots against a real X scale.
                        If doingscale Then
                            'add the values and labels for the x axis
                            Dim seriesvalue As Double = get_series_value_as_double(lblcoltype, anaxisvalue)
                            If TypeOf series Is Core.LineSeries Then
                                CType(series, Core.LineSeries).XValues.Add(seriesvalue)
                            End If
                            If TypeOf series Is Core.AreaSeries Then
                                CType(series, Core.AreaSeries).XValues.Add(seriesvalue)
                            End If
                            If TypeOf series Is Core.PointSeries Then
                                CType(series, Core.PointSeries).XValues.Add(seriesvalue)
                            End If
                            If TypeOf series Is Core.BubbleSeries Then
                                CType(series, Core.BubbleSeries).XValues.Add(seriesvalue)
                            End If
                        End If
                        ' Z values come from the shared "zaxis" column and go only to point and
                        ' line series.
                        If ZAxisUsed Then
                            If TypeOf series Is Core.PointSeries Then
                                dataval = drv(ZAxisDataColNum)
                                Dim zval As Double = get_series_value_as_double(ZAxisColType, dataval)
                                CType(series, Core.PointSeries).ZValues.Add(zval)
                            End If
                            If TypeOf series Is Core.LineSeries Then
                                dataval = drv(ZAxisDataColNum)
                                Dim zval As Double = get_series_value_as_double(ZAxisColType, dataval)
                                CType(series, Core.LineSeries).ZValues.Add(zval)
                            End If
                        End If
                        ' A bubble series with no size column gets a fixed size of 10 for every
                        ' point.
                        If TypeOf series Is Core.BubbleSeries Then
                            Dim size As Object
                            If chartseries.bubble_sizecolindex = 0 Then
                                size = 10
                            Else
                                size = drv(chartseries.bubble_sizecolindex)
                            End If
                            CType(series, Core.BubbleSeries).Sizes.Add(size)
                        End If
                    End If
                    sernum += 1
                Next

' Target for excluded rows; jumping here moves on to the next row without adding anything.
nextrow:
            Next

            'are there additional points for this series to be included in an other value
            If dokip Then
                anaxisvalue = ExcludeOtherString
                sernum = 0
                For Each chartseries In chart_series
                    series = chartseries.Series
                    If series IsNot Nothing Then
                        series.Labels.Add(anaxisvalue)
                        series.Values.Add(otherval(sernum))
                    End If
                    sernum += 1
                Next
                xc_chart.Axes(Core.StandardAxis.PrimaryX).Labels.add(anaxisvalue)

            End If

        Catch ex As Exception
            err_msg_simple("load_series", Err, "")
        End Try
    End Sub

    ''' <summary>
    ''' Converts a label or z value to a Double for X or Z placement. "NULL" and Nothing give 0.
    ''' Unparsable dates and unknown types also give 0. Examples: ("N", "2.5") gives 2.5, and a "D"
    ''' date gives its OLE Automation date number.
    ''' </summary>
    Public Function get_series_value_as_double(ByVal coltype As String, ByVal dataval As String) As Double
        If dataval = "NULL" Or dataval Is Nothing Then
            Return (0)
        Else
            Select Case coltype
                Case "D", "T"
                    If IsDate(dataval) Then
                        Return (CDate(dataval).ToOADate)
                    End If
                Case "N"
                    Return CDbl(dataval)
                Case "S"
                    Return TimeStampToDate(dataval).ToOADate
            End Select
        End If
        Return (0)
    End Function

    ''' <summary>
    ''' Scaling needs a numeric or date label and every active series that has a chart object must
    ''' be line, area or point; series with no object do not block it.
    ''' </summary>
    Public Function CanUseScaling() As Boolean
        If Not (LabelColIsNumeric() Or LabelColIsDate()) Then
            Return False
        End If
        For Each chartseries As AQTChartSeries In chart_series_active()
            Dim series As Core.Series = chartseries.Series
            If series IsNot Nothing Then
                If Not ((TypeOf series Is Core.LineSeries) Or (TypeOf series Is Core.AreaSeries) Or (TypeOf series Is Core.PointSeries)) Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    Public Function LabelColIsNumeric() As Boolean
        Return (LabelColType = "N")
    End Function

    Public Function LabelColIsDate() As Boolean
        Return (LabelColType = "D" Or LabelColType = "T" Or LabelColType = "S")
    End Function

    ''' <summary>
    ''' Logarithmic X needs a numeric label and no pie series among the active series that have a
    ''' chart object.
    ''' </summary>
    Public Function CanUseLogarithmicScalingX() As Boolean
        If Not LabelColIsNumeric() Then
            Return False
        End If
        For Each chartseries As AQTChartSeries In chart_series_active()
            Dim series As Core.Series = chartseries.Series
            If series IsNot Nothing Then
                If TypeOf series Is Core.PieSeries Then Return (False)
            End If
        Next
        Return (True)
    End Function

    ''' <summary>
    ''' The z axis needs 3D rendering, a named z-axis column, and every active series typed "point"
    ''' or "line". With no active series the loop passes and the result is True.
    ''' </summary>
    Public Function CanUseZAxis(ByVal xc As Xceed.Chart.ChartControl) As Boolean
        If Not Chart3D(xc) Then Return (False)
        If ZAxisColName = "" Then Return (False)
        For Each chartseries As AQTChartSeries In chart_series_active()
            If chartseries.SeriesType <> "point" And chartseries.SeriesType <> "line" Then
                Return (False)
            End If
        Next
        Return (True)
    End Function

    ''' <summary>
    ''' True means the row is excluded. String values are compared as strings; other values are
    ''' converted to Double and compared with the rule's value. Example: op "&gt;" with value "100"
    ''' excludes 150. An empty rule value, a non-numeric rule value for numeric data, an unknown
    ''' operator or a failed conversion all give False.
    ''' </summary>
    Private Function ExcludeDataVal(ByVal dataval As Object, ByVal xval As AQTChartEx) As Boolean
        Dim addit As Boolean = False
        Try
            If xval.ExcludeVal = "" Then
                Exit Try
            End If
            If TypeOf dataval Is String Then
                Dim sdataval As String = dataval.ToString()
                Select Case xval.ExcludeOp
                    Case "<" : addit = (sdataval < xval.ExcludeVal)
                    Case "<=" : addit = (sdataval <= xval.ExcludeVal)
                    Case ">" : addit = (sdataval > xval.ExcludeVal)
                    Case ">=" : addit = (sdataval >= xval.ExcludeVal)
                    Case "=" : addit = (sdataval = xval.ExcludeVal)
                    Case "<>"
                        addit = (sdataval <> xval.ExcludeVal)
                End Select
            Else
                Dim idataval As Double = dataval
                If Not IsNumeric(xval.ExcludeVal) Then
                    addit = False
                    Exit Try
                End If
                Dim izval As Double = xval.ExcludeVal
                Select Case xval.ExcludeOp
                    Case "<" : addit = (idataval < izval)
                    Case "<=" : addit = (idataval <= izval)
                    Case ">" : addit = (idataval > izval)
                    Case ">=" : addit = (idataval >= izval)
                    Case "=" : addit = (idataval = izval)
                    Case "<>"
                        addit = (idataval <> izval)
                End Select
            End If
        Catch ex As Exception
        End Try
        Return addit
    End Function

    Private Sub unused_CreateSeries(ByVal chartseries As AQTChartSeries)
    End Sub

    ''' <summary>
    ''' Maps a chart series object back to the type names used in the settings; other kinds give
    ''' Nothing.
    ''' </summary>
    Public Function GetSeriesType(ByVal s As Core.Series) As String
        If TypeOf s Is Core.BarSeries Then Return ("bar")
        If TypeOf s Is Core.PieSeries Then Return ("pie")
        If TypeOf s Is Core.LineSeries Then Return ("line")
        If TypeOf s Is Core.AreaSeries Then Return ("area")
        If TypeOf s Is Core.PointSeries Then Return ("point")
        If TypeOf s Is Core.BubbleSeries Then Return ("bubble")
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds a bar series and copies bar settings into it. After the add, a count of 1 means this is
    ''' the only bar series and it plots alone. Later bars clear their data label format and take
    ''' their bar mode from stacked_type; an unknown value leaves the bar mode unchanged. Errors are
    ''' reported and Nothing is returned.
    ''' </summary>
    Private Function CreateSeriesBar(ByVal xc As Xceed.Chart.ChartControl, ByVal xc_chart As Xceed.Chart.Core.Chart, ByVal chartseries As AQTChartSeries) As Core.BarSeries
        Dim BarSeries As Core.BarSeries
        Try
            Dim bs As Core.BarSeries = DirectCast(xc_chart.Series.Add(Core.SeriesType.Bar), Core.BarSeries)
            BarSeries = bs
            bs.BarStyle = chartseries.bar_Style
            bs.WidthPercent = chartseries.bar_width
            bs.DepthPercent = chartseries.bar_depth

            bs.BarFillEffect = chartseries.FillEffect
            set_datalabels_options(bs, chartseries)
            bs.Legend.Format = chartseries.Legend_Format

            If Me.GetNumSeriesOfType(xc_chart, "bar") = 1 Then
                bs.MultiBarMode = Core.MultiBarMode.Series
            Else
                bs.DataLabels.Format = ""
                Select Case stacked_type
                    Case "none"
                        bs.MultiBarMode = Core.MultiBarMode.Series
                    Case "clustered" : bs.MultiBarMode = Core.MultiBarMode.Clustered
                    Case "stacked" : bs.MultiBarMode = Core.MultiBarMode.Stacked
                    Case "stackedperc" : bs.MultiBarMode = Core.MultiBarMode.StackedPercent
                End Select
            End If
        Catch ex As Exception
            err_msg_simple("AQTChart > CreateSeriesBar: ", ex.Message, "")
            BarSeries = Nothing
        End Try
        Return (BarSeries)
    End Function

    ''' <summary>
    ''' Works like the bar case for area series, except that an unknown stacked_type falls back to
    ''' plotting each area as its own series.
    ''' </summary>
    Private Function CreateSeriesArea(ByVal xc As Xceed.Chart.ChartControl, ByVal xc_chart As Xceed.Chart.Core.Chart, ByVal chartseries As AQTChartSeries) As Core.AreaSeries
        Dim AreaSeries As Core.AreaSeries
        Try
            Dim ax As Core.AreaSeries = DirectCast(xc_chart.Series.Add(Core.SeriesType.Area), Core.AreaSeries)
            Dim sernum As Short = xc_chart.Series.Count
            AreaSeries = ax
            ax.DepthPercent = chartseries.bar_depth
            ax.AreaFillEffect = chartseries.FillEffect
            set_datalabels_options(ax, chartseries)
            ax.Legend.Format = chartseries.Legend_Format

            If Me.GetNumSeriesOfType(xc_chart, "area") = 1 Then
                ax.MultiAreaMode = Core.MultiAreaMode.Series
            Else
                ax.DataLabels.Format = ""
                Select Case stacked_type
                    Case "none"
                        ax.MultiAreaMode = Core.MultiAreaMode.Series
                    Case "stacked" : ax.MultiAreaMode = Core.MultiAreaMode.Stacked
                    Case "stackedperc" : ax.MultiAreaMode = Core.MultiAreaMode.StackedPercent
                    Case Else : ax.MultiAreaMode = Core.MultiAreaMode.Series
                End Select
            End If
        Catch ex As Exception
            err_msg_simple("AQTChart > CreateSeriesArea: ", ex.Message, "")
            AreaSeries = Nothing
        End Try
        Return AreaSeries
    End Function

    ''' <summary>
    ''' Pie slices use the fixed color list for both fill and outline. The legend lists data points
    ''' rather than the series, and label settings come from the pie-specific fields.
    ''' </summary>
    Private Function CreateSeriesPie(ByVal xc As Xceed.Chart.ChartControl, ByVal xc_chart As Xceed.Chart.Core.Chart, ByVal chartseries As AQTChartSeries) As Core.PieSeries
        Dim PieSeries As Core.PieSeries
        Try
            Dim ps As Core.PieSeries = DirectCast(xc_chart.Series.Add(Core.SeriesType.Pie), Core.PieSeries)
            PieSeries = ps

            Dim co() As Color = _
                {Color.MediumPurple, Color.Gold, Color.Red, Color.Green, Color.MediumBlue, Color.DarkKhaki, Color.OliveDrab, _
                 Color.DarkSeaGreen, Color.MediumSeaGreen, Color.SteelBlue, Color.SlateBlue, Color.MediumOrchid, Color.HotPink}
            Dim clr As Color
            For Each clr In co
                ps.Appearance.FillEffects.Add(New Standard.FillEffect(clr))
                ps.Appearance.LineProperties.Add(New Standard.LineProperties(1, clr))
            Next
            ps.Appearance.FillMode = Core.AppearanceFillMode.LeaveUnchanged

            ps.DataLabels.VertAlign = chartseries.pie_DataLabelsAlignment
            ps.DataLabels.Format = chartseries.pie_DatalabelsFormat
            ps.DataLabels.Mode = chartseries.pie_DataLabelsMode
            ps.DataLabels.DrawEvery = chartseries.pie_DataLabelsDrawEvery
            ps.Legend.Format = chartseries.pie_LegendFormat
            ps.Legend.Mode = Core.SeriesLegendMode.DataPoint

        Catch ex As Exception
            err_msg_simple("AQTChart > CreateSeriesPie: ", ex.Message, "")
            PieSeries = Nothing
        End Try
        Return PieSeries
    End Function

    ''' <summary>
    ''' Copies line, marker and border settings into a new line series. usezvalues comes from
    ''' DrawChart's ZAxisUsed, so the series reads the z values load_series adds.
    ''' </summary>
    Private Function CreateSeriesLine(ByVal xc As Xceed.Chart.ChartControl, ByVal xc_chart As Xceed.Chart.Core.Chart, ByVal chartseries As AQTChartSeries, ByVal usezvalues As Boolean) As Core.LineSeries
        Dim LineSeries As Core.LineSeries
        Try
            Dim ls As Core.LineSeries = DirectCast(xc_chart.Series.Add(Core.SeriesType.Line), Core.LineSeries)
            LineSeries = ls
            ls.Markers.Visible = chartseries.line_markers_visible
            ls.Markers.Height = chartseries.line_markers_height
            ls.Markers.Width = chartseries.line_markers_width
            ls.Markers.Style = chartseries.line_markers_style
            ls.Markers.FillEffect = chartseries.line_markers_FillEffect
            ls.Markers.Border.Color = chartseries.line_markers_borderColor
            ls.LineStyle = chartseries.line_style
            ls.DepthPercent = chartseries.line_depth
            ls.LineFillEffect = chartseries.FillEffect
            ls.LineBorder.Color = chartseries.line_bordercolor
            ls.LineBorder.Width = chartseries.line_width
            ls.UseZValues = usezvalues

            set_datalabels_options(ls, chartseries)
            ls.Legend.Format = chartseries.Legend_Format

        Catch ex As Exception
            err_msg_simple("AQTChart > CreateSeriesLine: ", ex.Message, "")
            LineSeries = Nothing
        End Try
        Return LineSeries
    End Function

    ''' <summary>
    ''' Like the line case, but with point style and size; z values are turned on only when the
    ''' chart uses the z axis.
    ''' </summary>
    Private Function CreateSeriesPoint(ByVal xc As Xceed.Chart.ChartControl, ByVal xc_chart As Xceed.Chart.Core.Chart, ByVal chartseries As AQTChartSeries, ByVal usezvalues As Boolean) As Core.PointSeries
        Dim PointSeries As Core.PointSeries
        Try
            Dim ps As Core.PointSeries = DirectCast(xc_chart.Series.Add(Core.SeriesType.Point), Core.PointSeries)
            PointSeries = ps
            ps.PointStyle = chartseries.point_style
            ps.Size = chartseries.point_size
            ps.PointFillEffect = chartseries.FillEffect

            set_datalabels_options(ps, chartseries)
            ps.Legend.Format = chartseries.Legend_Format
            ps.UseZValues = usezvalues

        Catch ex As Exception
            err_msg_simple("AQTChart > CreateSeriesPoint: ", ex.Message, "")
            PointSeries = Nothing
        End Try
        Return PointSeries
    End Function

    ''' <summary>
    ''' Bubble sizes are scaled between fixed minimum and maximum sizes of 1 and 5, whatever the
    ''' size values in the data.
    ''' </summary>
    Private Function CreateSeriesBubble(ByVal xc As Xceed.Chart.ChartControl, ByVal xc_chart As Xceed.Chart.Core.Chart, ByVal chartseries As AQTChartSeries, ByVal usezvalues As Boolean) As Core.BubbleSeries
        Dim BubbleSeries As Core.BubbleSeries
        Try
            Dim ps As Core.BubbleSeries = DirectCast(xc_chart.Series.Add(Core.SeriesType.Bubble), Core.BubbleSeries)
            BubbleSeries = ps
            ps.BubbleStyle = chartseries.point_style
            ps.BubbleFillEffect = chartseries.FillEffect

            set_datalabels_options(ps, chartseries)
            ps.Legend.Format = chartseries.Legend_Format
            ps.MinSize = 1
            ps.MaxSize = 5

        Catch ex As Exception
            err_msg_simple("AQTChart > CreateSeriesBubble: ", ex.Message, "")
            BubbleSeries = Nothing
        End Try
        Return BubbleSeries
    End Function

    ''' <summary>
    ''' Returns 0 before the first get_data, when datatab is still Nothing.
    ''' </summary>
    Public Function NumRowsInDataTab() As Integer
        Try
            If datatab Is Nothing Then
                Return (0)
            End If
            Return (datatab.Rows.Count)
        Catch ex As Exception
        End Try
        Return (0)
    End Function

    'write the chart to a string
    Public Function ToScript(ByVal xc As Xceed.Chart.ChartControl, ByVal ChartInfo As Boolean) As String
        Try
            Dim chartseries As AQTChartSeries
            Dim inline As String
            Dim s As String
            Dim seriescol As Collection = chart_series_sorted()
            For Each chartseries In seriescol
                chartseries.SaveSeriesInfo(xc)
            Next

            inline = "--aqt chart"
            For Each chartseries In seriescol
                inline += ",series=(" + chartseries.ToScriptStatement() + ")"
            Next
            If LabelColumnName <> "" Then
                inline += ",labelcol=" & enquote(LabelColumnName, ",", """", """")
            End If
            ' Stacking only matters with several series, so it is written only then.
            If seriescol.Count > 1 Then
                inline += ",multseries=" & stacked_type
            End If
            Dim i As Short
            For i = 1 To 5
                s = GetHeaderFooterText(xc, True, i)
                ' A missing label gives Nothing, which Visual Basic treats as equal to "", so it
                ' is skipped.
                If s <> "" Then
                    inline += ",header=""" & s & """"
                End If
            Next
            For i = 1 To 5
                s = GetHeaderFooterText(xc, False, i)
                If s <> "" Then
                    inline += ",footer=""" + s + """"
                End If
            Next
            If ChartInfo Then
                inline += ",time=" & DataTime
            Else
                s = saveFileName
                ' A layout file in the query folder is stored by bare file name, which keeps the
                ' script valid if that folder moves.
                If StrComp(remove_last_char(file_dir(s), "\"), opt.querydir.value, CompareMethod.Text) = 0 Then
                    s = file_fname(s)
                End If
                inline += ",layout=" & s
            End If
            inline += ",sql=" & """" & sql & """"
            If db IsNot Nothing Then
                s = db.basename
            Else
                s = dbname
            End If
            If s <> "" Then
                inline += ",dbs=" + s
            End If
            If ZAxisColName <> "" Then
                inline += ",zaxiscol=" + ZAxisColName
            End If
            ' Each exclusion rule is written in its own parentheses, and FromScript removes them
            ' again.
            For Each xclu As AQTChartEx In Me.ExcludeVals
                inline += ",exclude=(" + xclu.ToScript() + ")"
            Next
            ' Limit settings are written only when limiting is on; FromScript treats a numvals
            ' item as turning ChartAll off.
            If Not ChartAll Then
                If ChartHighest Then
                    inline += ",charthighest=y"
                End If
                inline += ",numvals=" & ChartNumVals
                If ExcludeUseOther Then
                    inline += ",other=" & """" & ExcludeOtherString & """"
                End If
            End If
            inline += ",caption=" & """" & ChartCaption & """"
            If Cummulative Then
                inline += ",cumm=y"
            End If

            Return (inline)
        Catch ex As Exception
            err_msg_simple("AQTChart > ToString: ", ex.Message, "")
            Return ("")
        End Try
    End Function

    'get the chart information from a string passed to the routine
    Public Function FromScript(ByVal inline As String, ByVal load_sql_info As Boolean) As String
        Try
            Dim labels As Collection
            Dim key As String = ""
            Dim value As String = ""
            Dim label As String = ""
            Dim seriesstat As String = ""
            Me.labels.Clear()
            LabelColumnName = ""
            ChartAll = True
            ChartHighest = False
            autolabel = False
            ExcludeUseOther = False
            chart_series.Clear()
            ExcludeVals.Clear()

            If load_sql_info Then
                sql = ""
                dbname = ""
                DataTime = ""
                querycols = Nothing
            End If

            If inline = "" Then Return ("")
            ' By this point the settings are already reset, so a line of the wrong kind leaves an
            ' empty chart definition.
            If Not inline.Trim.StartsWith("--aqt chart") Then
                MessageBox.Show("File is not a AQT Chart file")
                Return ("")
            End If

            ' Values are split on commas and then have all double quotes removed, except that the
            ' SQL keeps its inner quotes and loses only its enclosing ones.
            labels = splitup_line_coll(inline, ",", True, True, True, "", False, False, False, False, False)
            Me.labels.Clear()

            For Each lbl As String In labels
                split_two(lbl, "=", key, value, True)
                Dim rawvalue As String = value
                value = removechar(value, """", False)
                Select Case key.ToLower
                    Case "series"
                        seriesstat = removebrak(value)
                        ' Series get SeqNo in the order they appear, which keeps the saved order.
                        Dim chartseries As New AQTChartSeries("", "", chart_series.Count() + 1)
                        chartseries.FromScriptStatement(seriesstat)
                        chart_series.Add(chartseries)
                    Case "labelcol" : LabelColumnName = value
                    Case "layout" : label = value
                    Case "sql" : If load_sql_info Then sql = dequote(rawvalue)
                    Case "dbs" : If load_sql_info Then dbname = value
                    Case "time" : If load_sql_info Then DataTime = value
                    Case "saveas" : saveFileName = value
                    Case "multseries" : Me.stacked_type = value
                    Case "header" : Me.labels.Add(New chart_label(value, True))
                    Case "footer" : Me.labels.Add(New chart_label(value, False))
                    Case "zaxiscol" : ZAxisColName = value
                    Case "exclude"
                        Dim k As String = removebrak(value)
                        Dim ax As New AQTChartEx
                        ax.FromScript(k)
                        ExcludeVals.Add(ax)
                    ' charthighest=y also switches off ChartAll; a "no" value leaves ChartAll as
                    ' it is.
                    Case "charthighest" : ChartHighest = is_yes(value) : If ChartHighest Then ChartAll = False
                    ' Example: "numvals=10" sets ChartAll False and ChartNumVals 10.
                    Case "numvals" : ChartAll = False : ChartNumVals = Val(value)
                    Case "caption" : ChartCaption = value
                    Case "other" : ExcludeOtherString = removebrak(value) : ExcludeUseOther = True
                    Case "cumm" : Cummulative = is_yes(value)
                    Case "exportfile" : ExportFile = removebrak(value)
                    Case "exportimagesize" : ExportImageSize = removebrak(value)
                End Select
            Next
            Return (label)
        Catch ex As Exception
            err_msg_simple("AQTChart > FromString: ", ex.Message, "")
            Return ("")
        End Try
    End Function

    ''' <summary>
    ''' Saves the control state to saveFileName, with a temporary footer holding ToScript(xc, True)
    ''' so the file carries the chart definition. The footer is removed afterwards whether or not
    ''' the save worked. A name without a folder goes into the query folder.
    ''' </summary>
    Public Sub SaveChart(ByVal xc As Xceed.Chart.ChartControl)
        Dim addinglabel As Boolean = False
        Dim fn As String = saveFileName
        Try
            If fn = "" Then
                Exit Sub
            End If
            Dim dlloc As String = ""
            ' Repository names are swapped for a local file, which is saved and then sent back to
            ' the repository.
            If IsDLFile(fn) Then
                dlloc = fn
                fn = DLGetLocalFile(fn)
            End If
            If file_dir(fn) = "" Then
                fn = opt.querydir.value + "\" + fn
            End If
            ' Added as the last label, which the cleanup below relies on when it removes the last
            ' label.
            xc.Labels.AddFooter(ToScript(xc, True))
            addinglabel = True
            ' ".xml" names get the state as XML text; any other name uses the control's own file
            ' format.
            If fn.EndsWith("xml", StringComparison.CurrentCultureIgnoreCase) Then
                save_file(fn, xc.State.SaveStateToXml, False, True, False, False, False, False)
            Else
                xc.State.SaveToFile(fn)
            End If
            If dlloc <> "" Then
                Dim m As String = ""
                ModDocLoc.DLSaveFileToRepository(fn, "default", opt.DLProfileName.value, dlloc, "", "", "", m, Nothing, Nothing)
                If m <> "" Then MsgBox(m)
            End If
        Catch ex As Exception
            err_msg_simple("AQTChart > SaveChart: ", ex.Message, fn)
        End Try
        Try
            If addinglabel And xc.Labels.Count > 0 Then
                xc.Labels.RemoveAt(xc.Labels.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''export a chart to a file in a specific size
    Public Function ExportChart(ByVal xc As Xceed.Chart.ChartControl, ByVal filename As String, ByVal imagesize As Size) As String
        ' Writes the chart as an image whose format comes from the file extension. Returns "" on
        ' success or a message, and writes nothing for an unknown extension. The image is written
        ' with 32-bit color and a quality value of 100.
        Try
            If filename = "" Then Return "No file name specified"
            If file_dir(filename) = "" Then
                filename = opt.querydir.value + "\" + filename
            End If

            Dim t As Core.ImageExport = xc.ImageExport
            Dim imgformat As System.Drawing.Imaging.ImageFormat
            Dim s As String = file_ext(filename)
            Select Case s.ToLower
                Case "jpg" : imgformat = System.Drawing.Imaging.ImageFormat.Jpeg
                Case "bmp" : imgformat = System.Drawing.Imaging.ImageFormat.Bmp
                Case "png" : imgformat = System.Drawing.Imaging.ImageFormat.Png
                Case "gif" : imgformat = System.Drawing.Imaging.ImageFormat.Gif
                Case "tif" : imgformat = System.Drawing.Imaging.ImageFormat.Tiff
                Case "wmf" : imgformat = System.Drawing.Imaging.ImageFormat.Wmf
                Case Else
                    Return ("Unknown file type " & s)
            End Select
            Dim sz As Size
            ' The image is exported at the requested size, or at the control's current size when
            ' no size is given.
            If imagesize.Width > 0 And imagesize.Height > 0 Then
                sz = imagesize
            Else
                sz = New Size(xc.Width, xc.Height)
            End If
            t.SaveToImageFile(filename, sz, System.Drawing.Imaging.PixelFormat.Format32bppArgb, imgformat, 100, False)
            Return ("")
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Exact, case-sensitive match on the column name, over all series including inactive ones.
    ''' </summary>
    Public Function GetSeriesWithColName(ByVal colname As String) As AQTChartSeries
        For Each chartseries As AQTChartSeries In chart_series
            If chartseries.ColName = colname Then
                Return (chartseries)
            End If
        Next
        Return (Nothing)
    End Function

    ''' <summary>
    ''' Returns the first series with that SeqNo; inactive series are included.
    ''' </summary>
    Private Function GetSeriesWithSeqNo(ByVal seqno As Short) As AQTChartSeries
        For Each chartseries As AQTChartSeries In chart_series
            If chartseries.SeqNo = seqno Then
                Return (chartseries)
            End If
        Next
        Return (Nothing)
    End Function

    Public Function GetNumSeries() As Short
        Return (chart_series_active.Count())
    End Function

    ''' <summary>
    ''' Counts existing chart series whose type maps to the given name; the Create functions call it
    ''' after adding, so their own series is counted.
    ''' </summary>
    Public Function GetNumSeriesOfType(ByVal ch As Xceed.Chart.Core.Chart, ByVal seriestype As String) As Short
        GetNumSeriesOfType = 0
        For Each s As Core.Series In ch.Series
            If GetSeriesType(s) = seriestype Then
                GetNumSeriesOfType += 1
            End If
        Next
    End Function

    Public Function GetNumValues(ByVal xc As Xceed.Chart.ChartControl) As Integer
        Return GetNumValues(xc.Charts(0))
    End Function

    ''' <summary>
    ''' The count is the first series's label count, so it includes any "Other" point.
    ''' </summary>
    Public Function GetNumValues(ByVal ch As Xceed.Chart.Core.Chart) As Integer
        If ch Is Nothing Then
            Return (0)
        End If
        If ch.Series.Count = 0 Then
            Return (0)
        End If
        Dim s As Core.Series = ch.Series.Item(0)
        Return (s.Labels.Count())
    End Function

    ''' <summary>
    ''' Walks SeqNo 1 to Count, so SeqNos must run from 1 without gaps or duplicates: a series with
    ''' a SeqNo above Count, or a second series sharing a SeqNo, is not returned.
    ''' </summary>
    Public Function chart_series_sorted() As Collection
        Dim col As New Collection
        Dim i As Short
        For i = 1 To chart_series.Count()
            Dim s As AQTChartSeries = GetSeriesWithSeqNo(i)
            If s IsNot Nothing Then
                If s.Active Then
                    col.Add(s)
                End If
            End If
        Next
        Return (col)
    End Function

    ''' <summary>
    ''' Active series in the order they were added, without any SeqNo sorting.
    ''' </summary>
    Public Function chart_series_active() As Collection
        Dim col As New Collection
        For Each s As AQTChartSeries In chart_series
            If s.Active Then
                col.Add(s)
            End If
        Next
        Return (col)
    End Function

    ''' <summary>
    ''' Copies the data label settings shared by bar, area, line, point and bubble series.
    ''' </summary>
    Private Sub set_datalabels_options(ByVal series As Core.Series, ByVal chartseries As AQTChartSeries)
        series.DataLabels.Mode = chartseries.DataLabelsMode
        series.DataLabels.Format = chartseries.DatalabelsFormat
        series.DataLabels.DrawEvery = chartseries.DataLabelsDrawEvery
        series.DataLabels.VertAlign = chartseries.DataLabelsAlignment
    End Sub

    ''' <summary>
    ''' Finds the smallest or largest label of the first series, skipping "NULL". Comparison follows
    ''' LabelColType: for "N", labels "3", "10", "7" give min 3 and max 10. Under the default string
    ''' comparison "10" would sort before "3". Returns the result formatted, or Nothing when there
    ''' are no series, no usable labels or an error.
    ''' </summary>
    Public Function MinMaxLabelValue(ByVal xc As Xceed.Chart.Core.Chart, ByVal ReturnMinValue As Boolean) As String
        MinMaxLabelValue = Nothing
        Try
            If xc.Series.Count = 0 Then
                Exit Try
            End If
            Dim mylabel As Object = Nothing
            Dim maxlabel As Object = Nothing
            Dim xcs As Core.Series = xc.Series(0)
            Dim datelabel As DateTime
            Dim anydatelabel As String
            Dim numlabel As Double
            Dim stamplabel As Double
            For Each label As Object In xcs.Labels
                If Not (label Is Nothing) And label <> "NULL" Then
                    Select Case LabelColType
                        Case "D", "T" 'this must be a date to do anything
                            If IsDate(label) Then
                                datelabel = label
                                If datelabel < mylabel Or mylabel Is Nothing Then mylabel = datelabel
                                If datelabel > maxlabel Or maxlabel Is Nothing Then maxlabel = datelabel
                            End If
                        Case "N"
                            numlabel = CDbl(label)
                            If numlabel < mylabel Or mylabel Is Nothing Then mylabel = numlabel
                            If numlabel > maxlabel Or maxlabel Is Nothing Then maxlabel = numlabel
                        Case "S"
                            stamplabel = TimeStampToDate(label).ToOADate
                            If stamplabel < mylabel Or mylabel Is Nothing Then mylabel = stamplabel
                            If stamplabel > maxlabel Or maxlabel Is Nothing Then maxlabel = stamplabel
                        Case Else
                            anydatelabel = label
                            If anydatelabel < mylabel Or mylabel Is Nothing Then mylabel = anydatelabel
                            If anydatelabel > maxlabel Or maxlabel Is Nothing Then maxlabel = anydatelabel
                    End Select
                End If
            Next
            anydatelabel = Nothing
            Dim r As Object
            If ReturnMinValue Then
                r = mylabel
            Else
                r = maxlabel
            End If
            If r IsNot Nothing Then
                anydatelabel = format_value(r, LabelColType)
            End If
            Return (anydatelabel)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Any axis other than the primary Y is treated as the secondary Y. Over the series shown on
    ''' that axis, it takes each series's min (or max) value and returns the lowest (or highest) of
    ''' those as text, or "" if none.
    ''' </summary>
    Public Function MinMaxAxisValue(ByVal xc As Xceed.Chart.Core.Chart, ByVal axis As Xceed.Chart.Core.Axis, ByVal ReturnMinValue As Boolean) As String
        Dim returnval As String = ""
        Dim xcs As Core.Series
        Dim axisval, minaxisval, maxaxisval As Object
        Dim ourxaxis As Core.StandardAxis
        If Object.Equals(axis, xc.Axes(Core.StandardAxis.PrimaryY)) Then
            ourxaxis = Core.StandardAxis.PrimaryY
        Else
            ourxaxis = Core.StandardAxis.SecondaryY
        End If
        Try
            minaxisval = Nothing
            maxaxisval = Nothing

            'show the minimum value for this first series only
            For Each xcs In xc.Series
                If xcs.IsDisplayedOnAxis(ourxaxis) Then
                    axisval = MinMaxSeriesValue(xcs, ReturnMinValue)
                    If axisval IsNot Nothing Then
                        If axisval < minaxisval Or minaxisval Is Nothing Then minaxisval = axisval
                        If axisval > maxaxisval Or maxaxisval Is Nothing Then maxaxisval = axisval
                    End If
                End If
            Next
            If ReturnMinValue Then
                If minaxisval IsNot Nothing Then
                    returnval = minaxisval.ToString
                End If
            Else
                If maxaxisval IsNot Nothing Then
                    returnval = maxaxisval.ToString
                End If
            End If
        Catch ex As Exception
        End Try
        Return (returnval)
    End Function

    'return the min or max value in a chart series
    Public Function MinMaxSeriesValue(ByVal series As Core.Series, ByVal ReturnMinValue As Boolean) As Object
        Try
            Dim minvalue As Object = Nothing
            Dim maxvalue As Object = Nothing
            For Each val As Double In series.Values
                If val < minvalue Or minvalue Is Nothing Then minvalue = val
                If val > maxvalue Or maxvalue Is Nothing Then maxvalue = val
            Next
            If ReturnMinValue Then
                Return (minvalue)
            End If
            Return (maxvalue)
        Catch ex As Exception
        End Try
        Return (Nothing)
    End Function

    ''' <summary>
    ''' Decides ScalingUsed and sets the X axis mode and value format to match the label type. Dates
    ''' use the date format option, timestamps add the time format, and times use the long time
    ''' format. Numeric labels use a numeric or logarithmic scale. Without scaling, the axis goes
    ''' back to one slot per label.
    ''' </summary>
    Private Sub SetScalingMode(ByVal axis As Core.Axis, ByVal logarithmic_scale As Boolean)
        Try
            ScalingUsed = ScalingSelected And CanUseScaling()
            If ScalingUsed Then
                Select Case LabelColType
                    Case "D" 'an axis can contain date time values.
                        axis.ScaleMode = Core.AxisScaleMode.DateTime
                        axis.ValueFormatting.Format = ValueFormat.Custom
                        axis.ValueFormatting.CustomFormat = opt.date_format.value
                    Case "S"
                        axis.ScaleMode = Core.AxisScaleMode.DateTime
                        axis.ValueFormatting.Format = ValueFormat.Custom
                        axis.ValueFormatting.CustomFormat = opt.date_format.value + " " + opt.time_format.value
                    Case "T"
                        axis.ScaleMode = Core.AxisScaleMode.DateTime
                        axis.ValueFormatting.Format = ValueFormat.LongTime
                    Case "C", "N"
                        If logarithmic_scale Then
                            axis.ScaleMode = Core.AxisScaleMode.Logarithmic
                        Else
                            axis.ScaleMode = Core.AxisScaleMode.Numeric
                        End If
                        axis.ValueFormatting.Format = ValueFormat.Numeric
                End Select
            Else
                axis.ScaleMode = Core.AxisScaleMode.Dimension
                axis.ValueFormatting.Format = ValueFormat.Numeric
            End If
        Catch ex As Exception
            err_msg_simple("dbachart > chkScaling: ", ex.Message, "")
        End Try
    End Sub

    Private Sub Unused_SetUseZAxis(ByVal UseZAxis As Boolean)
        For Each chartseries As AQTChartSeries In chart_series_active()
            Dim series As Core.Series = chartseries.Series
            If series IsNot Nothing Then
                If TypeOf series Is Core.PointSeries Then
                    CType(series, Core.PointSeries).UseZValues = UseZAxis
                End If
                If TypeOf series Is Core.LineSeries Then
                    CType(series, Core.LineSeries).UseZValues = UseZAxis
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' index counts from 1 among headers only or footers only, in the control's label order;
    ''' is_header decides which group a label is in.
    ''' </summary>
    Public Function GetHeaderFooter(ByVal xc As Xceed.Chart.ChartControl, ByVal getheader As Boolean, ByVal index As Integer) As ChartLabel
        Dim i As Short
        Dim ish As Boolean
        Try
            i = 0
            For Each label As ChartLabel In xc.Labels
                ish = is_header(label)
                If ish And getheader Then
                    i += 1
                    If i = index Then Return label
                End If
                If Not ish And Not getheader Then
                    i += 1
                    If i = index Then Return label
                End If
            Next
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Finds the generated footer by its tab-size marker; the first match wins.
    ''' </summary>
    Public Function GetFooterAuto(ByVal xc As Xceed.Chart.ChartControl) As ChartLabel
        Try
            For Each label As ChartLabel In xc.Labels
                If label.TextProps.TabSizeInSpaces = 1 Then
                    Return label
                End If
            Next
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns Nothing when the label does not exist or on error.
    ''' </summary>
    Public Function GetHeaderFooterText(ByVal xc As Xceed.Chart.ChartControl, ByVal getheader As Boolean, ByVal index As Integer) As String
        Try
            Dim lb As ChartLabel = Me.GetHeaderFooter(xc, getheader, index)
            If lb IsNot Nothing Then
                Return lb.Text
            End If
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Blank text is ignored. An existing header or footer at that position gets the new text;
    ''' otherwise a new one is added at the end of its group.
    ''' </summary>
    Public Sub SetHeaderFooterText(ByVal xc As Xceed.Chart.ChartControl, ByVal setheader As Boolean, ByVal text As String, ByVal index As Integer)
        Try
            If text.Trim() = "" Then
                Exit Try
            End If
            Dim lb As ChartLabel = Me.GetHeaderFooter(xc, setheader, index)
            If lb Is Nothing Then
                AddHeaderFooter(xc, setheader, text)
            Else
                lb.Text = text
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses index directly against all control labels regardless of kind; past the end it adds a
    ''' header.
    ''' </summary>
    Public Sub SetHeaderFooterText(ByVal xc As Xceed.Chart.ChartControl, ByVal text As String, ByVal index As Integer)
        Try
            If text.Trim() = "" Then
                Exit Try
            End If
            If index <= xc.Labels.Count Then
                Dim lb As ChartLabel = xc.Labels(index)
                lb.Text = text
            Else
                Me.AddHeaderFooter(xc, True, text)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Also records the text in the labels collection so Replace_All_Chart_Labels keeps reapplying
    ''' it after reloads.
    ''' </summary>
    Public Sub AddHeaderFooter(ByVal xc As Xceed.Chart.ChartControl, ByVal setheader As Boolean, ByVal text As String)
        Try
            If text.Trim() = "" Then
                Exit Try
            End If
            Dim label As ChartLabel
            If setheader Then
                label = xc.Labels.AddHeader(text)
            Else
                label = xc.Labels.AddFooter(text)
            End If
            Me.labels.Add(New chart_label(text, setheader))
            label.TextProps.Backplane.Visible = False
            label.Text = text
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Copies a few style settings between two series of the same kind. Mixed kinds, Nothing
    ''' arguments and errors leave the target unchanged.
    ''' </summary>
    Public Sub CopyProperties(ByVal fromSeries As Core.Series, ByVal toSeries As Core.Series)
        Try
            If fromSeries Is Nothing Or toSeries Is Nothing Then Exit Sub
            If TypeOf fromSeries Is Core.LineSeries Then
                If Not (TypeOf toSeries Is Core.LineSeries) Then Exit Sub
                Dim fs As Core.LineSeries = CType(fromSeries, Core.LineSeries)
                Dim ts As Core.LineSeries = CType(toSeries, Core.LineSeries)
                Dim ds As Core.Series = toSeries
                ts.LineWidth = fs.LineWidth
                ts.LineBorder.Width = fs.LineBorder.Width
                ts.LineStyle = fs.LineStyle
                ds.Markers.Visible = fromSeries.Markers.Visible
                ds.Markers.Style = fromSeries.Markers.Style
                ds.Markers.Width = fromSeries.Markers.Width
                ds.Markers.Depth = fromSeries.Markers.Depth
            ElseIf TypeOf fromSeries Is Core.AreaSeries Then
                If Not (TypeOf toSeries Is Core.AreaSeries) Then Exit Sub
                Dim fs As Core.AreaSeries = CType(fromSeries, Core.AreaSeries)
                Dim ts As Core.AreaSeries = CType(toSeries, Core.AreaSeries)
                ts.DepthPercent = fs.DepthPercent
                ts.DropLines = fs.DropLines
            ElseIf TypeOf fromSeries Is Core.BarSeries Then
                If Not (TypeOf toSeries Is Core.BarSeries) Then Exit Sub
                Dim fs As Core.BarSeries = CType(fromSeries, Core.BarSeries)
                Dim ts As Core.BarSeries = CType(toSeries, Core.BarSeries)
                ts.WidthPercent = fs.WidthPercent
                ts.DepthPercent = fs.DepthPercent
            ElseIf TypeOf fromSeries Is Core.PointSeries Then
                If Not (TypeOf toSeries Is Core.PointSeries) Then Exit Sub
                Dim fs As Core.PointSeries = CType(fromSeries, Core.PointSeries)
                Dim ts As Core.PointSeries = CType(toSeries, Core.PointSeries)
                ts.PointStyle = fs.PointStyle
                ts.Size = fs.Size
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Get the preset axis label type
    Public Function Get_PreDefined_TextLayout(ByVal axis As Core.Axis) As Core.PredefinedTextLayout
        Try
            Select Case axis.Text.Orientation
                Case 0.0
                    If axis.StaggerTexts Then
                        If axis.StaggerLevels = 2 Then
                            Return Core.PredefinedTextLayout.Stagger2T
                        Else
                            Return Core.PredefinedTextLayout.Stagger3T
                        End If
                    Else
                        Return Core.PredefinedTextLayout.Horizontal
                    End If
                Case 45.0
                    Return Core.PredefinedTextLayout.Rotated45
                Case 90.0
                    Return Core.PredefinedTextLayout.Vertical
                Case 315.0
                    Return Core.PredefinedTextLayout.Rotated315
            End Select
        Catch ex As Exception
        End Try
        Return Core.PredefinedTextLayout.Horizontal
    End Function

    ''' <summary>
    ''' Matches each rule's column name to a data table column, ignoring case. A rule for "label"
    ''' gets index 0, and an unmatched rule gets -1, which load_series skips.
    ''' </summary>
    Public Sub SetExcludeCols()
        For Each xclu As AQTChartEx In ExcludeVals
            Dim colnum As Short = 0
            xclu.ExcludeColno = -1
            For Each myCol As System.Data.DataColumn In datatab.Columns
                If myCol.ColumnName.ToLower = xclu.ExcludeCol.ToLower Then
                    xclu.ExcludeColno = colnum
                    Exit For
                End If
                colnum += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Maps the legend's alignment pair to a style number; any pair not listed, and left-center,
    ''' give 0.
    ''' </summary>
    Public Function GetPredefinedLegendStyle(ByVal leg As Xceed.Chart.Core.Legend) As Short
        Select Case leg.HorzAlign
            Case GraphicsCore.HorzAlign.Left
                Select Case leg.VertAlign
                    Case GraphicsCore.VertAlign.Bottom
                        Return 1
                    Case GraphicsCore.VertAlign.Center
                        Return 0
                End Select
            Case GraphicsCore.HorzAlign.Center
                Select Case leg.VertAlign
                    Case GraphicsCore.VertAlign.Top
                        Return 2
                    Case GraphicsCore.VertAlign.Center
                        Return 5
                End Select
            Case GraphicsCore.HorzAlign.Right
                Select Case leg.VertAlign
                    Case GraphicsCore.VertAlign.Top
                        Return 3
                    Case GraphicsCore.VertAlign.Center
                        Return 4
                End Select
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Fills a grid with what the chart is plotting: a label column, one text column per series, a
    ''' size column after each bubble series and a final "ZAxis" column. Rows come from a series's
    ''' labels, and values are placed by column position.
    ''' </summary>
    Public Sub DisplayValues(ByVal xc As Xceed.Chart.ChartControl, ByVal xg As Xceed.Grid.GridControl)

        Try
            Dim i, j, zaxiscolpos As Integer
            Dim col As Xceed.Grid.Column
            Dim xcs As Core.Series
            Dim mychart As Core.Chart = xc.Charts(0)
            ModGrid.grid_setup_xg(xg, True, True, "simple")
            Dim title As String = LabelColumnName
            ' Blank names fall back to "Label" and "Value".
            If title = "" Then title = "Label"
            col = New Xceed.Grid.Column(title, ModGrid.grid_set_coltype("s"))
            xg.Columns.Add(col)
            i = 1
            For Each xcs In mychart.Series
                title = xcs.Name
                If title = "" Then title = "Value"
                ' A repeated title gets the running column counter appended; two series named
                ' "Value" become "Value" and "Value2".
                If xg.Columns(title) IsNot Nothing Then
                    title = title + i.ToString
                End If
                col = New Xceed.Grid.Column(title, ModGrid.grid_set_coltype("s"))
                xg.Columns.Add(col)
                i += 1
                If TypeOf xcs Is Core.BubbleSeries Then
                    col = New Xceed.Grid.Column("Bubble size for " + title, ModGrid.grid_set_coltype("s"))
                    xg.Columns.Add(col)
                    i += 1
                End If
            Next
            If ZAxisUsed Then
                col = New Xceed.Grid.Column("ZAxis", ModGrid.grid_set_coltype("s"))
                xg.Columns.Add(col)
                zaxiscolpos = i
                i += 1
            End If

            ' i restarts so that adding one before each series lands its values in column 1, 2 and
            ' so on, matching the layout built above.
            i = 0
            Dim r As Xceed.Grid.DataRow
            For Each s As String In xcs.Labels
                r = xg.DataRows.AddNew()
                r.Cells.Item(0).Value = s
                r.EndEdit()
                r = Nothing
            Next

            For Each xcs In mychart.Series
                i += 1

                If i <= xg.Columns.Count Then
                    j = 0
                    For Each s In xcs.Values
                        If j <= xg.DataRows.Count Then
                            xg.DataRows.Item(j).Cells.Item(i).Value = s.ToString
                        End If
                        j += 1
                    Next
                End If

                If TypeOf xcs Is Core.BubbleSeries Then
                    i += 1
                    If i <= xg.Columns.Count Then
                        j = 0
                        For Each s In CType(xcs, Core.BubbleSeries).Sizes
                            If j <= xg.DataRows.Count Then
                                xg.DataRows.Item(j).Cells.Item(i).Value = s.ToString
                            End If
                            j += 1
                        Next
                    End If
                End If

                ' Z values go to the shared ZAxis column, so a later series overwrites an earlier
                ' one's z values.
                If ZAxisUsed And zaxiscolpos > 0 Then
                    j = 0
                    If TypeOf xcs Is Core.PointSeries Then
                        For Each s In CType(xcs, Core.PointSeries).ZValues
                            If j <= xg.DataRows.Count Then
                                xg.DataRows.Item(j).Cells.Item(zaxiscolpos).Value = s.ToString
                            End If
                            j += 1
                        Next
                    End If
                    If TypeOf xcs Is Core.LineSeries Then
                        For Each s In CType(xcs, Core.LineSeries).ZValues
                            If j <= xg.DataRows.Count Then
                                xg.DataRows.Item(j).Cells.Item(zaxiscolpos).Value = s.ToString
                            End If
                            j += 1
                        Next
                    End If
                End If
            Next
            ModGrid.GridSetColWidth(xg, 1000, False, -1, False)
        Catch ex As Exception
            err_msg_simple("AQTChart > DisplayValues", ex.Message, "")
        End Try

    End Sub

    Public Function GetAxisScale(ByVal ax As Core.Axis) As Core.AxisScale
        Return (Nothing)
    End Function

    ''' <summary>
    ''' The X title comes from LabelColumnTitle. Each Y axis takes the name of the first sorted
    ''' series placed on it and is shown only when some series uses it. Wall lines are drawn for the
    ''' primary axis, or for the secondary only when the primary is unused. A series without a chart
    ''' object throws and stops the remaining steps.
    ''' </summary>
    Friend Sub SetAxisTitles(ByVal xc As Xceed.Chart.Core.Chart, ByVal setx As Boolean, ByVal sety As Boolean)
        Try
            Dim s As Boolean = False
            Dim u As Boolean = False
            Dim cs As AQTChartSeries
            If setx Then
                xc.Axis(Core.StandardAxis.PrimaryX).Title = LabelColumnTitle
            End If
            If sety Then
                Dim ax1 As Core.Axis = xc.Axis(Core.StandardAxis.PrimaryY)
                Dim ax2 As Core.Axis = xc.Axis(Core.StandardAxis.SecondaryY)
                For Each cs In chart_series_sorted()
                    If cs.Series.IsDisplayedOnAxis(Core.StandardAxis.PrimaryY) Then
                        If Not s Then
                            ax1.Title = cs.Series.Name
                        End If
                        s = True
                    ElseIf cs.Series.IsDisplayedOnAxis(Core.StandardAxis.SecondaryY) Then
                        If Not u Then
                            ax2.Title = cs.Series.Name
                        End If
                        u = True
                    End If
                Next
                ax1.Visible = s
                ax2.Visible = u
                ax1.SetMajorShowAtWall(1, s)
                ax2.SetMajorShowAtWall(1, u And Not s)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Function dump_properties(ByVal ch As Core.Chart)
        Dim msg As String = ""
        Try
            Return (msg)
        Catch ex As Exception
            Return ("")
        End Try
    End Function

    Private Function dump_properties_one(ByVal ch As Object)
        Dim propinfo As System.Reflection.PropertyInfo() = ch.GetType().GetProperties()
        Dim msg As String = ""
        Dim [property] As System.Reflection.PropertyInfo
        For Each [property] In propinfo
            If [property].GetIndexParameters.Length = 0 Then
                msg += [property].Name.ToString() + "=" + [property].GetValue(ch, Nothing).ToString() + vbCrLf
            End If
        Next
        Return (msg)
    End Function

    ''' <summary>
    ''' Pairs the stored templates with control labels by position and writes the parameter-replaced
    ''' text into each one.
    ''' </summary>
    Private Sub Replace_All_Chart_Labels(ByVal xc As Xceed.Chart.ChartControl)
        Try
            Dim i As Short = 0
            For Each l As chart_label In labels
                If i <= xc.Labels.Count Then
                    xc.Labels(i).Text = Replace_Chart_Parms(l.labeltext)
                End If
                i += 1
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the general parameter replacement first, then replaces $date with today's date as
    ''' yyyy-MM-dd and $time with the current time as HH:mm:ss.
    ''' </summary>
    Friend Function Replace_Chart_Parms(ByVal s As String) As String
        Try
            s = parms_replace(s)
            s = Replace(s, "$date", DateTime.Now.ToString("yyyy-MM-dd"))
            s = Replace(s, "$time", DateTime.Now.ToString("HH:mm:ss"))
        Catch ex As Exception
        End Try
        Return s
    End Function

    ''' <summary>
    ''' Keeps a link to each control label, so the collection mirrors the control's labels in order.
    ''' </summary>
    Private Sub LoadLabels(ByVal xc As Xceed.Chart.ChartControl)
        Try
            Dim l As chart_label
            For Each cl As Xceed.Chart.Standard.ChartLabel In xc.Labels
                l = New chart_label(cl.Text, is_header(cl))
                l.lbl = cl
                labels.Add(l)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes the entry by reference from the labels collection only; the control's label itself
    ''' stays. Collection positions start at 1.
    ''' </summary>
    Friend Sub RemoveCaption(ByVal lbl As chart_label)
        Try
            If lbl Is Nothing Then Exit Try
            Dim cnt As Short = 0
            Dim ndel As Short = 0
            For Each ilbl As chart_label In labels
                cnt += 1
                If Object.Equals(lbl, ilbl) Then ndel = cnt
            Next
            If ndel > 0 Then labels.Remove(ndel)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Labels with a vertical margin under 50 count as headers; all others count as footers.
    ''' </summary>
    Private Function is_header(ByVal l As Xceed.Chart.Standard.ChartLabel) As Object
        Return (l.VerticalMargin < 50)
    End Function

    ''' <summary>
    ''' Stores a label's template text and whether it is a header; lbl links to the control label
    ''' and is set only when loaded from the control.
    ''' </summary>
    Friend Class chart_label
        Public labeltext As String
        Public isheader As Boolean
        Public lbl As Xceed.Chart.Standard.ChartLabel
        Public Sub New(ByVal labtext As String, ByVal is_header As Boolean)
            labeltext = labtext
            isheader = is_header
            lbl = Nothing
        End Sub
    End Class
End Class
