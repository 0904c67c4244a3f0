' Lets the user pick columns, chart type and stacking on a chart form, then draws, saves and
' reopens the chart. Column names go into two list boxes: lstlabels holds candidate label columns
' and lstdata holds the data columns. They are filled either from grid columns, from query column
' info, or from a loaded chart's series. Selection handlers copy the list choices into the shared
' chart object through set_chart_options and then call do_chart, which fetches data, reloads
' points and redraws as its flags ask. The settingListBoxes, TabLoading and drawing_chart flags
' stop these handlers from redrawing while lists are being filled or a draw is already running.
Option Strict Off
Option Explicit On
Imports Xceed.Chart
Imports system.IO
Imports Xceed.Chart.core
Imports Xceed.Chart.Utilities
Imports Syncfusion.Windows.Forms.Tools
Imports Syncfusion.Windows.Forms
Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Xceed.Grid.Printing
Partial Class dbachart
	Inherits System.Windows.Forms.Form

    Private Sub MenuItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        'generic handler for setting charts
        Try
            ' The sender must be a ToolStripMenuItem; any other sender raises a cast error that
            ' the empty Catch swallows, so nothing changes.
            Dim tsitem As System.Windows.Forms.ToolStripMenuItem = CType(sender, System.Windows.Forms.ToolStripMenuItem)
            Select Case tsitem.Name
                Case "chartbar" : ChangeChartType("bar")
                Case "chartline" : ChangeChartType("line")
                Case "chartpie" : ChangeChartType("pie")
                Case "chartarea" : ChangeChartType("area")
                Case "chartpoint" : ChangeChartType("point")
                Case "chartbubble" : ChangeChartType("bubble")
            End Select
            ' Stripping "chart" from the item name gives the word used for the checkmarks, e.g.
            ' "chartpie" becomes "pie". The drop-down item texts must equal these words or no item
            ' gets checked.
            Dim chartType As String = tsitem.Name.Replace("chart", "")
            'Update checkmarks
            SetTbSeriesChk(chartType)
        Catch ex As System.Exception

        End Try
    End Sub
    Private Sub SetTbSeriesChk(ByVal chartType As String)
        'Checks the tbseries items
        Try
            ' The "charttype" drop-down may not be on the tool strip, in which case there are no
            ' checkmarks to update.
            If ts.Items("charttype") Is Nothing Then Exit Sub
            Dim dd As System.Windows.Forms.ToolStripDropDownButton = ts.Items("charttype")
            ' Every item is unchecked first and then items whose trimmed, case-insensitive text
            ' matches are re-checked. A drop-down entry that is not a ToolStripMenuItem ends the
            ' loop in the empty Catch, leaving later items as they were.
            For Each itm As System.Windows.Forms.ToolStripMenuItem In dd.DropDownItems
                itm.Checked = False
                If itm.Text.ToLower.Trim = chartType.ToLower.Trim Then
                    itm.Checked = True
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        'Closes the data chart
        Try
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub load_cols(ByVal xg As Xceed.Grid.GridControl)
        Try
            lstlabels.Items.Clear()
            ' Every grid column can serve as a label, so all titles are listed.
            For Each col As Xceed.Grid.Column In xg.Columns
                lstlabels.Items.Add(col.Title)
            Next
            lstdata.Items.Clear()
            For Each col As Xceed.Grid.Column In xg.Columns
                ' Only columns tagged with an aqtcolinfo, and whose col_type2 class is "N", are
                ' offered as data columns. Untagged columns never appear in lstdata.
                If TypeOf (col.Tag) Is aqtdbinterface.aqtcolinfo Then
                    Dim tempcol As aqtdbinterface.aqtcolinfo = col.Tag
                    Select Case col_type2(tempcol.coltype)
                        Case "N"
                            lstdata.Items.Add(col.Title)
                    End Select
                End If
            Next


        Catch ex As System.Exception
        End Try
    End Sub
    Public Sub load_cols(ByVal qcols As Collection, ByRef has_sqlerr As Boolean)
        'sends data in qcols to listbox of columns.
        'The columns are the column headers in the grid
        Try
            Dim strError As String
            ' has_sqlerr is cleared first, so the caller sees True only for the failed-query path
            ' below.
            has_sqlerr = False
            If qcols Is Nothing Then
                ' With no column info supplied, the query is run through chart.get_data (last
                ' argument True), and its columns are then read back from chart.querycols.
                ' Reassigning qcols here changes only this local copy.
                strError = chart.get_data(xc, Nothing, statmsg, comabort, Nothing, True)
                qcols = chart.querycols
                ' An error message from get_data marks a SQL error; an empty message with no
                ' columns just reports that no column info exists.
                If qcols Is Nothing Then 'there are potentially only columns if no error
                    If strError <> "" Then
                        'would have to be an error
                        statmsg.Text = "Error processing query" & strError
                        has_sqlerr = True
                        MsgBox(strError)
                    Else
                        statmsg.Text = "No column info"
                    End If
                    Exit Sub
                End If
            End If
            lstlabels.Items.Clear()
            For Each col As aqtdbinterface.aqtcolinfo In qcols
                lstlabels.Items.Add(col.colname)
            Next
            lstdata.Items.Clear()
            For Each col As aqtdbinterface.aqtcolinfo In qcols
                Select Case col_type2(col.coltype)
                    Case "N"
                        lstdata.Items.Add(col.colname)
                End Select
            Next
        Catch ex As Exception
            Module1.err_msg_simple("dbachart > load_cols: ", ex.Message, "")
        End Try
    End Sub
    'this is used if the chart is loaded from chart file and has the data col info
    Private Sub load_cols_from_AQTChart()
        ' The flag makes lststats_SelectedIndexChanged ignore the selection and check changes made
        ' below, so filling the lists does not trigger redraws.
        settingListBoxes = True
        Try
            lstlabels.Items.Clear()
            'there should be at most 1 label col
            If chart.LabelColumnName <> "" Then
                lstlabels.Items.Add(chart.LabelColumnName)
                lstlabels.SelectedIndex = 0
            End If
            lstdata.Items.Clear()
            For Each col As AQTChartSeries In chart.chart_series_active
                ' Each active series is added already checked, so lstdata reflects exactly the
                ' series the loaded chart draws.
                lstdata.Items.Add(col.ColName, True)
            Next
        Catch ex As System.Exception
        End Try
        ' Reset outside the Try so that an exception while filling the lists does not leave change
        ' handlers disabled.
        settingListBoxes = False
    End Sub

    Private Sub load_charttype_listboxes()
        'populates the data type listbox, and default to the data type of the 1st item in the select list
        Try
            lstcharttype.Items.Clear()
            lstcharttype.Items.Add("bar")
            lstcharttype.Items.Add("pie")
            lstcharttype.Items.Add("line")
            lstcharttype.Items.Add("area")
            lstcharttype.Items.Add("point")
            lstcharttype.Items.Add("bubble")
            lststacked.Items.Clear()
            lststacked.Items.Add("none")
            lststacked.Items.Add("clustered")
            lststacked.Items.Add("stacked")
            lststacked.Items.Add("stackedperc")
            ' Selecting "bar" fires lstcharttype_SelectedIndexChanged, which rebuilds lststacked
            ' through Load_lststacked. The stacking default must therefore be set after this line,
            ' or the rebuild would clear it.
            lstcharttype.SelectedItem = lstcharttype.Items(0)
            ' Index 1 makes "clustered" the default stacking.
            lststacked.SelectedItem = lststacked.Items(1)
            cmbseriestype.Items.Clear()
            ' The series-type combo offers the same six types in the same order as lstcharttype.
            For Each item In lstcharttype.Items
                cmbseriestype.Items.Add(item)
            Next
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Load_lststacked(ByVal chartT As String)
        Try
            lststacked.Items.Clear()
            ' Only bar and area charts get stacking options, and area has no "clustered" choice.
            ' For any other type the list stays empty, so set_chart_options falls back to
            ' "clustered" because nothing is selected.
            Select Case chartT
                Case "bar"
                    lststacked.Items.Add("none")
                    lststacked.Items.Add("clustered")
                    lststacked.Items.Add("stacked")
                    lststacked.Items.Add("stackedperc")
                Case "area"
                    lststacked.Items.Add("none")
                    lststacked.Items.Add("stacked")
                    lststacked.Items.Add("stackedperc")
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub load_lstseries(ByVal lst As System.Windows.Forms.ListBox, ByVal selitem As Short)
        Try
            'selitem also used as the selindex
            lst.Items.Clear()
            ' Items are the series objects themselves, so the list shows their ToString text and
            ' callers can read the selected series directly.
            For Each ser As AQTChartSeries In chart.chart_series_sorted
                lst.Items.Add(ser)
            Next
            ' Selection happens only when the index exists. For example, selitem 2 with two series
            ' leaves nothing selected.
            If lst.Items.Count > selitem Then lst.SelectedItem = lst.Items.Item(selitem)
        Catch ex As System.Exception
            Module1.err_msg_simple("dbachart > load_lstseries: ", ex.Message, "")
        End Try
    End Sub
    Private Sub Load_Legend()
        Try
            ' The checkbox is on only when the legend mode is Automatic; any other mode reads as
            ' hidden.
            chkShowLegend.Checked = (xc.Legends(0).Mode = LegendMode.Automatic)
            ' The ExpandMode enum value is used directly as the combo index, so the combo entries
            ' must follow the enum order.
            cmbRowsCols.SelectedIndex = xc.Legends(0).Data.ExpandMode
            'placing PieChart legend elements is different than for other series types
            If Not selected_series Is Nothing Then
                ' Pie legends use the selected series' own label format, so the two format combos
                ' are filled only for a pie series.
                If TypeOf selected_series.Series Is PieSeries Then
                    SetLabelFormatControls(cmbLegendDisplay1, cmbLegendDisplay2, selected_series.pie_LegendFormat)
                End If
            End If
            cmbLegendPlace.SelectedIndex = chart.GetPredefinedLegendStyle(xc.Legends(0))
            ' These assignments throw if a value lies outside the control's range. The Catch
            ' reports it, and the controls below that point are left unset.
            nudRow.Value = xc.Legends(0).Data.RowCount
            txtHeader.Text = xc.Legends(0).Header.Text
            txtFooter.Text = xc.Legends(0).Footer.Text
            hsbHor.Value = xc.Legends(0).HorizontalMargin
            hsbVer.Value = xc.Legends(0).VerticalMargin
            SetLegendControls(chkShowLegend.Checked, GetChartType())
            Call RefreshChart()
        Catch ex As System.Exception
            Module1.err_msg_simple("dbachart > Load_Legend: ", ex.Message, "")
        End Try
    End Sub

    Public Sub Load_Axes()
        Try
            lstAxes.Items.Clear()
            ' The list order is fixed: X, Y, optional secondary Y, then optional Z. The Z axis is
            ' therefore at index 2 or 3, depending on whether the secondary Y axis is visible.
            lstAxes.Items.Add("X Axis (horizontal)")
            lstAxes.Items.Add("Y Axis (vertical)")
            If xc.Charts(0).Axis(StandardAxis.SecondaryY).Visible Then
                lstAxes.Items.Add("Secondary Y Axis (right)")
            End If
            If chart.ZAxisUsed Then lstAxes.Items.Add("Z Axis")
            ' Loading always resets the editor to the primary X axis. selected_axis_type,
            ' selected_axis and Xaxis must be set before Load_Axis_Info, which edits the selected
            ' axis.
            lstAxes.SelectedIndex = 0
            selected_axis_type = "X"
            selected_axis = xc.Charts(0).Axis(StandardAxis.PrimaryX)
            Xaxis = True
            'textLayout
            cmbXLabels.SelectedIndex = chart.Get_PreDefined_TextLayout(selected_axis)
            Load_Axis_Info()
        Catch ex As System.Exception
            Module1.err_msg_simple("dbachart > Load_Axes: ", ex.Message, "")
        End Try
    End Sub
    Private Sub comchart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comchart.Click
        'full redraw of chart based on current settings
        Try
            ' Fetches and reloads data but does not regenerate the series or reapply the list-box
            ' options.
            do_chart(True, True, False)
        Catch ex As System.Exception

        End Try
    End Sub
    Private Sub do_chart(ByVal getdata As Boolean, ByVal loaddata As Boolean, ByVal fullrefresh As Boolean, Optional ByVal SetXAxisTitle As Boolean = False, Optional ByVal SetYAxisTitle As Boolean = False)
        'getdata - retrieves data from db (otherwise just redraws the chart
        'loaddata - reloads data based on data type options (otherwise just redraws the chart
        'fullrefresh - regenerates the series if true (otherwise just redraws the chart
        'get scaling info at the same time
        Dim strError As String
        Dim num_plotted As Integer
        Try
            num_plotted = 0
            ' These exits come before drawing_chart is set, so they never leave the reentrancy
            ' flag stuck on.
            If TabLoading Then Exit Sub
            If readOnlyChart Then Exit Sub
            If drawing_chart Then Exit Sub
            ' Guards against reentry while this call runs, e.g. when a list change fires during a
            ' redraw. It is cleared on both the success path and the shared exit at the bottom.
            drawing_chart = True
            strError = check_chart_options()
            If strError <> "" Then
                ' If an option is missing, the chart is hidden and control skips the Else,
                ' reaching cb_ch_error so the missing-option message is shown.
                xc.Visible = False 'make sure this is invisible - e.g. if there was no column selected
            Else
                If fullrefresh Then set_chart_options()
                If loaddata And Not getdata Then
                    ' A reload with no rows yet fetched would plot nothing, so the fetch is
                    ' forced.
                    If chart.NumRowsInDataTab = 0 Then getdata = True
                End If
                If (getdata) Or (fullrefresh) Then
                    ' Without a grid, data comes straight from the query, with statmsg and
                    ' comabort passed in for progress and cancel. With a grid, the data is taken
                    ' from the grid instead.
                    If xg Is Nothing Then 'xg is nothing if calling from page load
                        statmsg.Text = "Fetching data, please wait....."
                        Cursor.Current = Cursors.WaitCursor
                        strError = chart.get_data(xc, Nothing, statmsg, comabort, Nothing, False)
                    Else
                        strError = chart.get_data(xc, xg, Nothing, Nothing, Nothing, False)
                    End If
                    If strError <> "" Then GoTo cb_ch_error
                    statmsg.Text = "" 'no error, so clean up message
                End If
                If loaddata Then
                    num_plotted = chart.ReloadData(xc)
                End If
                If fullrefresh Then
                    chart.DrawChart(xc)
                End If
                ' When no reload happened, or it reported zero, the count is taken from the chart
                ' itself. For example, 12 points gives format_word("value", 12) followed by "
                ' charted".
                If num_plotted = 0 Then num_plotted = chart.NumPoints(xc)
                statmsg.Text = Module1.format_word("value", num_plotted) & " charted"
                xc.Visible = True
                Call RefreshChart()
                ' Tab 6's controls depend on the drawn chart, so they are reloaded after each draw
                ' while that tab is showing.
                If tc.SelectedIndex = 6 Then
                    Load_Controls(tc.SelectedIndex)
                End If
                lblmsg.Visible = False
                Cursor.Current = Cursors.Default
                drawing_chart = False
                Exit Sub
            End If
        ' Reached either by the GoTo after a failed fetch or by falling through from a failed
        ' option check.
        cb_ch_error:
            statmsg.Text = strError
            lblmsg.Visible = True
        Catch ex As Exception
            Module1.err_msg_simple("dbachart > do_chart: ", ex.Message, "")
        End Try
        Cursor.Current = Cursors.Default
        drawing_chart = False
    End Sub
    Private Function check_chart_options() As String
        'checks that all needed chart options are set
        'returns error message is something is not set
        Try
            ' The data check comes first, so with neither list chosen only the data message is
            ' returned. An empty result means both are set.
            If lstdata.CheckedItems.Count = 0 Then
                Return "Select a Data column"
            End If
            If lstlabels.SelectedItems.Count = 0 Then
                Return "Select a Label column"
            End If
        Catch ex As Exception

        End Try
        ' An exception during the checks also returns "", so the draw proceeds.
        Return ""
    End Function
    Private Sub set_chart_options()
        Dim qser As AQTChartSeries
        Dim charttype As String
        Dim baseticser As AQTChartSeries
        Try
            'first set all to active = false, then search through listbox.  Anything not listed will be marked as false
            For Each qser In chart.chart_series
                qser.Active = False
            Next
            charttype = GetChartType()
            baseticser = Nothing
            For Each listitem In lstdata.CheckedItems
                Dim colname As String = listitem
                qser = chart.GetSeriesWithColName(colname)
                If qser Is Nothing Then
                    ' A checked column with no series yet gets a new one using the current chart
                    ' type, marked as not initialised.
                    qser = chart.AddSeries(colname, charttype)
                    qser.Init = False
                Else
                    If baseticser Is Nothing Then
                        baseticser = qser
                    End If
                End If
                qser.Active = True
            Next
            'set the label col in the series, or set null if lstlabels is not selected
            If Not lstlabels.SelectedItem Is Nothing Then
                chart.LabelColumnName = lstlabels.SelectedItem
            Else
                chart.LabelColumnName = ""
            End If
            ' With no stacking choice, e.g. for line or pie where lststacked is empty, clustered
            ' is used.
            If lststacked.SelectedItem Is Nothing Then
                chart.stacked_type = "clustered"
            Else
                chart.stacked_type = lststacked.SelectedItem.ToString
            End If
            chart.inc_labelnull = chklabelnull.Checked
        Catch ex As System.Exception
            Module1.err_msg_simple("dbachart > set_chart_options: ", ex.Message, "")
        End Try
    End Sub
    Private Sub set_defaults()
        Try
            ' Sets the initial chart background colour, splitter panel colour and legend margins.
            xc.Background.FillEffect.Color = Color.Lavender
            sc.Panel2.BackColor = Color.WhiteSmoke
            Dim dleg As Legend = xc.Legends(0)
            dleg.VerticalMargin = 10
            dleg.HorizontalMargin = 90
            dleg = Nothing
        Catch ex As System.Exception
        End Try
    End Sub


    Private Sub lstcharttype_SelectedIndexChanged(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles lstcharttype.SelectedIndexChanged
        'generic function for changing charttype
        Try
            ' The stacking group is usable only for bar and area, the two types that have stacking
            ' options.
            gpbmult.Enabled = False
            Select Case lstcharttype.SelectedItem.ToString
                Case "bar"
                    Load_lststacked("bar")
                    gpbmult.Enabled = True
                Case "pie"
                Case "line"
                Case "area"
                    Load_lststacked("area")
                    gpbmult.Enabled = True
                Case "point"
                Case "bubble"
            End Select
            Dim sertype = lstcharttype.SelectedItem.ToString
            Dim mess As String = ""
            ' Pie charts are limited to the 10 highest values. Every other type charts all values,
            ' which also resets an earlier pie limit.
            If sertype = "pie" Then
                If chart.chart_series.Count > 1 Then mess = "For a Pie chart, only the first series will be charted." & vbCrLf & vbCrLf
                mess &= "By default, only the highest 10 values will be included in the Pie Chart. This can be changed on the Data tab"
                chart.ChartAll = False : chart.ChartHighest = True : chart.ChartNumVals = 10
            Else
                chart.ChartAll = True : chart.ChartHighest = False
            End If
            lblChartTypeMess.Text = mess
            lblChartTypeMess.Visible = (mess <> "")
            ' The group box and the message share space: the group shows only when there is no
            ' message, i.e. for non-pie types.
            gpbmult.Visible = (mess = "")
            SetTbSeriesChk(sertype)


            ' While a tab is loading, only the controls are updated. Otherwise every series takes
            ' the new type and a full redraw runs, which also refetches data because fullrefresh
            ' is set.
            If Not TabLoading Then 'if fired from ShowSeries
                Dim ser As AQTChartSeries
                For Each ser In chart.chart_series
                    ser.SeriesType = sertype
                Next
                'call redraw
                do_chart(False, False, True)
            End If
        Catch
        End Try
    End Sub
    Public Function GetChartType() As String
        'detects the charttype of the first series or, if no charts have been drawn the chartlist
        Dim charttype As String = ""
        Try
            ' A drawn chart's first series wins over the list box. Bar is the fallback when
            ' neither gives a type.
            If xc.Charts(0).Series.Count > 0 Then
                charttype = chart.GetSeriesType(xc.Charts(0).Series(0))
            Else
                If Not lstcharttype.SelectedItem Is Nothing Then
                    charttype = lstcharttype.SelectedItem.ToString
                End If
            End If
        Catch

        End Try
        'set default to bar
        If charttype = "" Then charttype = "bar"
        Return charttype

    End Function
    ''' <summary>
    ''' Shared by both column lists. Any change to the data or label choice reapplies the options
    ''' and fully redraws.
    ''' </summary>
    Private Sub lststats_SelectedIndexChanged(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles lstdata.SelectedIndexChanged, lstlabels.SelectedIndexChanged
        Dim resetXAxisTitle As Boolean
        Dim resetYAxisTitle As Boolean

        Try
            resetYAxisTitle = False
            resetXAxisTitle = False
            ' Ignored while lists are being filled programmatically.
            If settingListBoxes Then Exit Sub
            ' Read before set_chart_options, which overwrites LabelColumnName with the new
            ' selection.
            Dim prev_label_col = chart.LabelColumnName
            set_chart_options()
            Dim okScaling As Boolean
            If sender Is lstdata Then
                resetYAxisTitle = True
            Else
                resetXAxisTitle = True
                Dim newlabel As String
                newlabel = CType(sender, System.Windows.Forms.ListBox).SelectedItem
                ' The label title is replaced only when the label column actually changed, so a
                ' custom title survives data-column changes.
                If newlabel <> prev_label_col Then
                    chart.LabelColumnTitle = newlabel
                End If
            End If
            ' The X scale is reset before redrawing because the new columns may not fit the old
            ' scale.
            reset_scale(xc.Charts(0).Axis(StandardAxis.PrimaryX))
            do_chart(False, False, True, resetXAxisTitle, resetYAxisTitle)
            ' Scaling availability is checked after the redraw, since it depends on the newly
            ' drawn series.
            okScaling = chart.CanUseScaling
            chkScaling.Enabled = okScaling
        Catch
        End Try

    End Sub
    Private Sub comcback_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcback.Click
        'change overall background color or if fillcol for each wall
        Try
            ' With no wall selected, the whole chart background is edited; otherwise only that
            ' wall's fill is edited.
            If selected_wall Is Nothing Then
                xc.Background.FillEffect.ShowEditor()
            Else
                selected_wall.FillEffect.ShowEditor()
            End If
            Call RefreshChart()
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
        'saves the chart contents to an XCF file
        Try
            SaveChart()
        Catch ex As Exception
            Module1.err_msg_simple("dbachart > mensave_Click: ", ex.Message, "")
        End Try
    End Sub
    Private Sub SaveChart()
        Dim fname As String
        Try
            fname = ModFile.get_save_file_name(SaveFileName, "Chart Files (*.xcf)|*.xcf", 1, "Save Chart", Module1.opt.querydir.value, True)
            ' An empty name means no file was chosen.
            If fname = "" Then Exit Sub 'probably cancelled
            ' The check is case-sensitive: "sales" becomes "sales.xcf", and a name already ending
            ' in "xcf" is kept.
            If Not fname.EndsWith("xcf") Then fname &= ".xcf"
            SaveFileName = fname
            ' The caption and file name are stored on the chart object before saving, so they are
            ' written along with the layout.
            chart.ChartCaption = sbutt.Text
            chart.saveFileName = SaveFileName
            chart.SaveChart(xc)
        Catch ex As System.Exception
            Module1.err_msg_simple("dbachart > SaveChart: ", ex.Message, "")
        End Try
    End Sub
    Private Sub SaveChartXML_unused()
        Dim fname As String
        fname = ModFile.get_save_file_name(SaveFileName, "AQT Chart Files (*.xcf)|*.xcf", 1, "Save Chart Settings to xcf File", opt.querydir.value, True)
        If fname = "" Then Exit Sub 'probably cancelled
        If Not fname.EndsWith("xcf") Then fname &= ".xcf"
        SaveFileName = fname
    End Sub
    Private Sub menload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menload.Click
        'if base query is still the current one, then the data is still intact and just save the contents.
        'otherwise regenerate the base query and redraw the chart
        open_chart(True)
    End Sub
    Private Sub open_chart(ByVal ApplyToData As Boolean)
        Dim dir As String
        Dim fname As String
        Try
            dir = opt.querydir.value
            fname = ModFile.get_open_file_name(SaveFileName, "Chart Files (*.xcf)|*.xcf", 1, "Open Chart", Nothing, "")
            If fname = "" Then Exit Sub 'probably cancelled
            ' Names that ModDocLoc.IsDLFile recognises skip the local existence check.
            If Not ModDocLoc.IsDLFile(fname) Then
                If Not fileexists(fname, True) Then
                    Exit Sub
                End If
            End If
            ' ApplyToData applies only the file's layout to the current data, loading no chart or
            ' SQL info, then fully redraws. Otherwise the file is opened for viewing and becomes
            ' the default name for later saves.
            If ApplyToData Then
                chart.LoadLayoutFile(xc, fname, False, False, False)
                do_chart(False, False, True)
            Else
                'save old filename?
                open_chart_for_viewing(fname)
                SaveFileName = fname
            End If
            'update CurData
            Load_Controls(tc.SelectedIndex)
            set_caption()
        Catch ex As System.Exception
            Module1.err_msg_simple("dabchart > menload: ", ex.Message, "")
        End Try
    End Sub
    'Chart file can have chart, sql, and data column info
    Private Sub unused_load_layout_file(ByVal fname As String)
    End Sub

    'this loads the otions into the current chart
    Private Sub load_chart_file(ByVal chartfile As String, ByVal GetColInfo As Boolean, ByVal RedoListBoxes As Boolean, ByVal LoadChartInfo As Boolean, ByVal LoadSQLInfo As Boolean, ByVal SetScriptAttributes As Boolean)
        ' The layout is applied only when the file exists, but the column and list-box steps below
        ' still run either way.
        If fileexists(chartfile, True) Then
            chart.LoadLayoutFile(xc, chartfile, LoadChartInfo, LoadSQLInfo, SetScriptAttributes)
        End If
        If GetColInfo Then
            'the current active series are used when loading the data grid
            chart.querycols = Nothing
            Dim has_sqlerr As Boolean
            'populates all of the labels and data listboxes from the current chart
            load_cols(chart.querycols, has_sqlerr)
        End If
        ' Rebuilds the list boxes from the chart's current settings.
        If RedoListBoxes Then
            'seems redundant but needed to set the charttypes on the listbox 
            SetListBoxes()
        End If
    End Sub
    Private Sub unused_load_layout_string(ByVal inline As String, ByVal layoutdir As String, ByVal LoadCheckBoxes As Boolean)
        'inline is a line in the AQT.ini file which shows a layout file as the last part of the line
        Try
            Dim chartfile As String
            'assumes chartfile is just a name
            chartfile = chart.FromScript(inline, False)
            'does the next code to make sure
            If file_dir(chartfile) = "" Then chartfile = layoutdir & "\" & chartfile
            load_chart_file(chartfile, False, True, False, False, True)

            'populates all of the labels and data listboxes from the current chart
            SetListBoxes()
            'The series cols are already added so the listboxes can be set according to the series.
            If LoadCheckBoxes Then
                ' Guarded so the list rebuild below does not fire selection-driven redraws.
                settingListBoxes = True
                'Column list
                lstdata.Items.Clear()

                ' Every series in chart_series is listed as checked, not only the active ones.
                For Each ser As AQTChartSeries In chart.chart_series
                    lstdata.Items.Add(ser.ColName, True)
                Next
                'set the value labels
                lstlabels.Items.Clear()
                If chart.LabelColumnName <> "" Then
                    lstlabels.Items.Add(chart.LabelColumnName)
                    lstlabels.SelectedIndex = 0
                End If
                settingListBoxes = False
                'Set date/time format
                Dim selectedAxis As Axis = xc.Charts(0).Axis(StandardAxis.PrimaryX)
                Dim vform As ValueFormat
                vform = selectedAxis.ValueFormatting.Format
                ' A non-numeric X-axis format is copied to the chart's date settings so it is kept
                ' when the chart is redrawn.
                If vform <> ValueFormat.NumericFormat Then
                    chart.AxisDateFormat = vform
                    chart.AxisCustomFormat = selectedAxis.ValueFormatting.CustomFormat
                End If

                'can do chart
                do_chart(True, True, False)
            End If
            Load_Controls(tc.SelectedIndex)

        Catch ex As System.Exception
            Module1.err_msg_simple("dbachart > load_layout_string: ", ex.Message, "")
            ' Cleared here as well, because an exception inside the guarded block would skip the
            ' reset at the end of that block.
            settingListBoxes = False
        End Try
    End Sub
End Class
