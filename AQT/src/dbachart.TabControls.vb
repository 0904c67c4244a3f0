' Keeps the chart-settings form and the chart in step in both directions. Load_Controls runs
' whenever the selected tab changes and fills only that tab's controls from chart and the Xceed
' chart's first Charts entry. The change handlers write user edits back to the chart and redraw
' it. The flags TabLoading, settingListBoxes, horzChanged and loading_series are raised while the
' code itself sets control values. On the series tab, choosing a series shows one type-specific
' panel and stacks the panel, the apply-all button and the Z-axis group beneath gpbseries.
Option Strict Off
Option Explicit On
Imports aqdbtools
Imports Xceed.Chart.Core
Imports Xceed.Chart.Utilities
Imports Xceed.Chart.GraphicsCore
Imports Syncfusion.Windows.Forms.Tools
Imports Xceed.Grid
Imports Xceed.Grid.Reporting
Imports Xceed.Chart
Partial Friend Class dbachart
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Selects the chart's label column in lstlabels and ticks each lstdata entry that some series
    ''' plots. settingListBoxes stays True while these programmatic selections raise list events.
    ''' </summary>
    Private Sub SetListBoxes()
        Try
            settingListBoxes = True
            Dim count As Short
            For count = 0 To lstlabels.Items.Count - 1
                ' The first matching item is selected and the jump to qj skips the add below, so a
                ' column already listed is never added twice.
                If lstlabels.Items(count) = chart.LabelColumnName Then
                    lstlabels.SetSelected(count, True)
                    GoTo qj
                End If
            Next count
            ' Reached only when nothing matched; an empty LabelColumnName adds nothing, leaving
            ' lstlabels without a selection.
            If chart.LabelColumnName <> "" Then
                lstlabels.Items.Add(chart.LabelColumnName)
                lstlabels.SelectedItem = chart.LabelColumnName
            End If
qj:
            ' Each data item is compared with every series ColName; matches are ticked, but items
            ' with no match keep whatever check state they already had.
            For count = 0 To lstdata.Items.Count - 1
                For Each sr As AQTChartSeries In chart.chart_series
                    If lstdata.Items(count) = sr.ColName Then
                        lstdata.SetItemChecked(count, True)
                    End If
                Next
            Next count
            settingListBoxes = False
        Catch ex As Exception

        End Try
    End Sub
    Private Sub chkhoriz_CheckedChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles chkhoriz.CheckedChanged
        Try
            ' ChartHorizontal sets chkhoriz.Checked itself, which raises this event again;
            ' horzChanged turns that nested call into a no-op instead of a second redraw.
            If horzChanged Then Exit Sub
            ChartHorizontal(chkhoriz.Checked)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Switches between the HorizontalLeft and Vertical styles and swaps axis text layouts so the
    ''' category axis reads well: horizontal gives X slanted and both Y axes normal, vertical gives
    ''' X normal and both Y axes slanted. It then mirrors the state into chkhoriz and the "charthor"
    ''' button and redraws.
    ''' </summary>
    Private Sub ChartHorizontal(ByVal hor As Boolean)
        Try
            Dim ch As Xceed.Chart.Core.Chart = xc.Charts(0)

            ' Must be raised before chkhoriz.Checked is assigned below, otherwise the
            ' CheckedChanged handler would call back into this method.
            horzChanged = True
            Dim x As Integer = chart.Get_PreDefined_TextLayout(ch.Axis(StandardAxis.PrimaryX))
            Dim y As Integer = chart.Get_PreDefined_TextLayout(ch.Axis(StandardAxis.PrimaryY))
            Dim y2 As Integer = chart.Get_PreDefined_TextLayout(ch.Axis(StandardAxis.SecondaryY))
            Dim z As Integer = chart.Get_PreDefined_TextLayout(ch.Axis(StandardAxis.Depth))


            If hor = True Then
                ch.PredefinedChartStyle = Xceed.Chart.Core.PredefinedChartStyle.HorizontalLeft
                CType(ch.Axes(StandardAxis.PrimaryX), Axis).SetPredefinedTextLayout(PredefinedTextLayout.Slanted)
                CType(ch.Axes(StandardAxis.PrimaryY), Axis).SetPredefinedTextLayout(PredefinedTextLayout.Normal)
                CType(ch.Axes(StandardAxis.SecondaryY), Axis).SetPredefinedTextLayout(PredefinedTextLayout.Normal)
            Else
                ch.PredefinedChartStyle = Xceed.Chart.Core.PredefinedChartStyle.Vertical
                CType(ch.Axes(StandardAxis.PrimaryX), Axis).SetPredefinedTextLayout(PredefinedTextLayout.Normal)
                CType(ch.Axes(StandardAxis.PrimaryY), Axis).SetPredefinedTextLayout(PredefinedTextLayout.Slanted)
                CType(ch.Axes(StandardAxis.SecondaryY), Axis).SetPredefinedTextLayout(PredefinedTextLayout.Slanted)
            End If
            ' Keeps the checkbox matching hor when the call comes from somewhere other than the
            ' checkbox; if the value changes, the event it raises returns at once because of
            ' horzChanged.
            chkhoriz.Checked = hor
            butt_setchecked(ts, "charthor", hor)
            RefreshChart()

            horzChanged = False

        Catch ex As Exception

        End Try
    End Sub
    Private Sub lststacked_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lststacked.SelectedIndexChanged
        Try
            do_chart(False, False, True, False, False)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub chk3d_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk3d.CheckedChanged
        Try
            Chart3d(chk3d.Checked)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' ByRef lets a refused 3D request flow back to the caller as False. After updating the chart,
    ''' the current tab is reloaded, because the 3D state decides which depth, shadow, lighting and
    ''' wall controls are enabled or listed.
    ''' </summary>
    Private Sub Chart3d(ByRef threeD As Boolean)
        Try

            If threeD AndAlso is_64bit_mode() Then
                MsgBox("3D charts are not available in 64-bit AQT")
                threeD = False
            End If
            chart.Set3DStatus(threeD)
            ' If this changes the value, CheckedChanged fires once more and re-enters with False.
            ' That pass finds nothing left to change, so the recursion stops.
            chk3d.Checked = threeD
            butt_setchecked(ts, "chart3d", threeD)
            Load_Controls(tc.SelectedIndex)
        Catch ex As Exception
            MsgBox("Error drawing chart " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Bound to both TabIndexChanged and SelectedIndexChanged, so the new tab's controls are
    ''' reloaded however the tab changes.
    ''' </summary>
    Private Sub tc_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc.TabIndexChanged, tc.SelectedIndexChanged
        Try
            Load_Controls(tc.SelectedIndex)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills the controls of one tab, chosen by index: 0 scaling, 1 style, 2 series, 3 labels, 4
    ''' legend, 5 axes, 6 data, 7 general. Any other index changes nothing. TabLoading is reset
    ''' outside the Try, so it returns to False even when a loader throws.
    ''' </summary>
    Public Sub Load_Controls(ByVal tabindex As Short)
        TabLoading = True
        Try
            Select Case tabindex
                Case 0
                    'scailing tab
                    If chart IsNot Nothing Then
                        chkScaling.Enabled = chart.CanUseScaling
                    End If

                Case 1
                    'style
                    lstcharttype.SelectedItem = GetChartType()
                    chk3d.Checked = chart.Is3D()
                    ' The checkbox is ticked only for HorizontalLeft; any other predefined style
                    ' counts as vertical.
                    chkhoriz.Checked = xc.Charts(0).PredefinedChartStyle = Xceed.Chart.Core.PredefinedChartStyle.HorizontalLeft
                    lststacked.SelectedItem = chart.stacked_type
                    chkcumm.Checked = chart.Cummulative

                Case 2
                    'series
                    'load series data
                    selected_series = Nothing
                    load_lstseries(lstSeries, 0)
                    Load_ZAxis_cols()

                    Load_SeriesControls()

                Case 3 'labels

                    ' Same reset for the labels tab, which keeps its own selected series apart
                    ' from the series tab's.
                    selected_seriesL = Nothing

                    load_lstseries(lstseriesL, 0)
                    Load_Labels()

                Case 4 'legend
                    Load_Legend()
                Case 5
                    'axes
                    Load_Axes()

                Case 7
                    Load_General()
                Case 6
                    load_Data_Tab()
            End Select
        Catch ex As Exception

        End Try
        TabLoading = False
    End Sub
    ''' <summary>
    ''' Shadow is offered only for 2D charts. The second-axis option is enabled unless some series
    ''' is a pie; the loop leaves the Sub at the first pie it finds.
    ''' </summary>
    Private Sub Load_SeriesControls()
        Try

            chkshadow.Enabled = chart.Not3D()
            If selected_axis IsNot Nothing Then

            End If
            chkSecondAxis.Enabled = True
            For Each s As Series In xc.Charts(0).Series
                If TypeOf s Is PieSeries Then
                    chkSecondAxis.Enabled = False
                    Exit Sub
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds both format combos, then reads the selected series' label mode, DrawEvery, format
    ''' and alignment into the controls. The alignment combo's three positions mean different things
    ''' by series type: for a pie they are OutsideExtended, Outside and Inside; for others they are
    ''' Top, Center and Bottom.
    ''' </summary>
    Private Sub Load_Labels()
        Try
            TabLoading = True
            Load_Label_combos(cmbLabelDisplay, False)
            Load_Label_combos(cmbLabelDisplay2, True)
            If selected_seriesL Is Nothing = False Then
                If selected_seriesL.Series Is Nothing = False Then
                    With selected_seriesL.Series

                        ' Only DataLabelsMode.Every ticks the box; any other mode shows labels as
                        ' off.
                        chkShowLabel.Checked = .DataLabels.Mode = DataLabelsMode.Every
                        ' DrawEvery passes through its string form into Decimal, because the
                        ' numeric control's Value is Decimal.
                        txtlabelNum.Value = CDec(.DataLabels.DrawEvery.ToString)
                        SetLabelFormatControls(cmbLabelDisplay, cmbLabelDisplay2, .DataLabels.Format)
                        If TypeOf selected_seriesL.Series Is PieSeries Then
                            'have to differentify the vertalign from the lableposition when its a pie
                            Dim ps As PieSeries = selected_seriesL.Series
                            Select Case ps.LabelMode
                                Case PieLabelMode.OutsideExtended
                                    cmbAlignment.SelectedIndex = 0
                                Case PieLabelMode.Outside
                                    cmbAlignment.SelectedIndex = 1
                                Case PieLabelMode.Inside
                                    cmbAlignment.SelectedIndex = 2
                            End Select
                        Else
                            Select Case .DataLabels.VertAlign
                                Case Xceed.Chart.GraphicsCore.VertAlign.Top
                                    cmbAlignment.SelectedIndex = 0
                                Case Xceed.Chart.GraphicsCore.VertAlign.Center
                                    cmbAlignment.SelectedIndex = 1
                                Case Xceed.Chart.GraphicsCore.VertAlign.Bottom
                                    cmbAlignment.SelectedIndex = 2
                            End Select
                        End If

                    End With
                End If
            End If
            ' The enabled state follows the checkbox even when no series is selected, in which
            ' case the checkbox keeps its previous value.
            If chkShowLabel.Checked Then
                cmbAlignment.Enabled = True
                txtlabelNum.Enabled = True
                cmbLabelDisplay.Enabled = True
                cmbLabelDisplay2.Enabled = True
            Else
                cmbAlignment.Enabled = False
                txtlabelNum.Enabled = False
                cmbLabelDisplay.Enabled = False
                cmbLabelDisplay2.Enabled = False
            End If
            TabLoading = False
        Catch ex As Exception
            err_msg_simple("dbachart > Load_Labels: ", ex.Message, "")
            ' Reset here as well, because an exception skips the reset at the end of the Try.
            TabLoading = False
        End Try

    End Sub
    ''' <summary>
    ''' Fills a label-format combo with fixed entries; bubble series also get "Size". With addspace
    ''' the first entry is blank, so selecting index 0 leaves the second format empty. For a bubble
    ''' series with addspace the list is "", Label, Value, Percent, Size, and "" is selected.
    ''' </summary>
    Private Sub Load_Label_combos(ByVal cmb As ComboBox, ByVal addspace As Boolean)
        Try
            cmb.Items.Clear()
            If addspace Then cmb.Items.Add("")
            cmb.Items.Add("Label")
            cmb.Items.Add("Value")
            cmb.Items.Add("Percent")
            If selected_seriesL Is Nothing = False Then
                If selected_seriesL.SeriesType = "bubble" Then cmb.Items.Add("Size")
            End If

            cmb.SelectedIndex = 0
        Catch : End Try
    End Sub

    ''' <summary>
    ''' Lists the background parts that can be styled: two in 2D, six in 3D, where floor and walls
    ''' exist. The light scheme is enabled only in 3D, defaulting to index 1 when nothing is chosen
    ''' yet.
    ''' </summary>
    Private Sub Load_General()
        Try
            Load_Listheader(False)

            chklabauto.Checked = chart.autolabel
            lstback.Items.Clear()
            lstback.Items.Add("Background")
            lstback.Items.Add("Back wall")
            Dim is3d As Boolean = chart.Is3D()


            If is3d Then
                lstback.Items.Add("Floor")
                lstback.Items.Add("Front wall")
                lstback.Items.Add("Left wall")
                lstback.Items.Add("Right wall")
            End If
            cmbLightScheme.Enabled = is3d
            If is3d And cmbLightScheme.SelectedItem Is Nothing Then
                cmbLightScheme.SelectedIndex = 1
            End If
        Catch : End Try

    End Sub
    ''' <summary>
    ''' Mirrors the chart's data settings into the data tab: the source option, SQL text, database,
    ''' refresh time, value count, top-N mode, the "other" grouping and the exclusion rules grid.
    ''' </summary>
    Public Sub load_Data_Tab()
        Try
            'load source

            Dim bl As Boolean = chart.get_data_from_sql
            If bl Then
                optsource2.Checked = True
            Else
                optsource1.Checked = True
            End If

            bl = xg IsNot Nothing
            ' Both source options can be chosen only when xg is set and the chart has SQL text;
            ' otherwise they stay read-only, showing the current source.
            optsource1.Enabled = bl And chart.sql <> ""
            optsource2.Enabled = bl And chart.sql <> ""
            txtsource.Text = chart.sql
            load_cmbdbs()
            ' The name of an open database object takes precedence over the stored dbname text.
            If chart.db IsNot Nothing Then cmbdbs.Text = chart.db.Name Else cmbdbs.Text = chart.dbname
            txtdatatime.Text = chart.DataTime
            txtnumvals.Text = chart.GetNumValues(xc).ToString
            ' ChartAll wins over ChartHighest; when neither is set, the "only" option is chosen.
            If chart.ChartAll Then
                rbChartAll.Checked = True
            Else
                If chart.ChartHighest Then
                    rbChartTop.Checked = True
                Else
                    rbChartOnly.Checked = True
                End If
            End If
            txtDataNum.Text = chart.ChartNumVals
            chkother.Checked = chart.ExcludeUseOther
            txtother.Text = chart.ExcludeOtherString
            xgex_colname_combo.Items.Clear()
            ' The exclusion column choices are the checked data columns followed by the selected
            ' label columns, each added as a one-element Object array.
            For Each chk In lstdata.CheckedItems
                xgex_colname_combo.Items.Add(New Object() {chk})
            Next chk
            For Each lbl In lstlabels.SelectedItems
                xgex_colname_combo.Items.Add(New Object() {lbl})
            Next
            ' The grid is cleared and rebuilt from ExcludeVals, one row per rule, with cells 0, 1
            ' and 2 holding column, operator and value.
            xgex.DataRows.Clear()
            For Each x As AQTChartEx In chart.ExcludeVals
                Dim row As Xceed.Grid.DataRow = xgex.DataRows.AddNew
                row.Cells(0).Value = x.ExcludeCol
                row.Cells(1).Value = x.ExcludeOp
                row.Cells(2).Value = x.ExcludeVal
                row.EndEdit()
                row = Nothing
            Next
            If xgex.DataRows.Count > 0 Then

                ' Column widths are set only when at least one rule row exists.
                GridSetColWidth(xgex, 200, False, -1, False)
            End If

        Catch : End Try
    End Sub
    Private Sub lstSeries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSeries.SelectedIndexChanged
        Try
            Load_Series_Info()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the settings of the series picked in lstSeries. Every type panel is hidden, then the
    ''' one matching the series type is filled and laid out under gpbseries. loading_series is True
    ''' while controls are filled; the early exit happens before it is raised.
    ''' </summary>
    Private Sub Load_Series_Info()
        Try
            Dim p As Panel = Nothing
            If lstSeries.SelectedItem Is Nothing Then
                Exit Sub
            End If
            loading_series = True
            ' Position limits reordering: with three series and index 0 selected, Up is disabled
            ' and Down enabled; at index 2 the reverse holds.
            btnup.Enabled = lstSeries.SelectedIndex > 0
            btndown.Enabled = lstSeries.SelectedIndex < lstSeries.Items.Count - 1
            ' Only an AQTChartSeries item replaces selected_series; any other item leaves the
            ' earlier selection in place.
            If TypeOf lstSeries.SelectedItem Is AQTChartSeries Then
                selected_series = lstSeries.SelectedItem
            End If

            PnlBar.Visible = False
            pnlPie.Visible = False
            pnlLine.Visible = False
            pnlPoint.Visible = False
            pnlArea.Visible = False
            pnlbub.Visible = False
            ' Applying to all needs more than one series in the chart; pie series turn it off
            ' again below.
            btnapplyall.Enabled = xc.Charts(0).Series.Count > 1
            Dim hasZAxis As Boolean = False
            If selected_series Is Nothing = False Then
                If selected_series.Series Is Nothing = False Then
                    With selected_series.Series
                        cmbseriestype.SelectedItem = chart.GetSeriesType(selected_series.Series)
                        txtstitle.Text = .Name
                        If TypeOf selected_series.Series Is BarSeries Then
                            p = PnlBar
                            SetBarControls(selected_series.Series)
                        ElseIf TypeOf selected_series.Series Is LineSeries Then
                            p = pnlLine
                            SetLineControls(selected_series.Series)
                            ' Only line and point series can use the Z-axis column group.
                            hasZAxis = True
                        ElseIf TypeOf selected_series.Series Is PieSeries Then
                            p = pnlPie
                            SetPieControls(selected_series.Series)
                            btnapplyall.Enabled = False
                        ElseIf TypeOf selected_series.Series Is AreaSeries Then
                            p = pnlArea
                            SetAreaControls(selected_series.Series)
                        ElseIf TypeOf selected_series.Series Is PointSeries Then
                            If chart.ZAxisColName <> "" Then cmbzaxis.SelectedItem = chart.ZAxisColName


                            p = pnlPoint
                            SetPointControls(selected_series.Series)
                            hasZAxis = True
                        ElseIf TypeOf selected_series.Series Is BubbleSeries Then
                            p = pnlbub
                            SetBubbleControls(selected_series.Series)

                        End If
                    End With
                End If
                ' Panels are stacked: the type panel goes under gpbseries, and the apply-all
                ' button goes under the panel.
                If p Is Nothing = False Then
                    p.Visible = True
                    p.Width = gpbseries.Width
                    p.Top = AfterControl(gpbseries)
                    p.Left = gpbseries.Left
                    btnapplyall.Top = AfterControl(p)
                End If
                Dim ctl As Control
                ' The Z-axis group goes under the apply-all button when it is shown, otherwise
                ' under the panel, or under gpbseries when the series matched no panel.
                If lstSeries.Items.Count > 1 Then
                    btnapplyall.Visible = True
                    ctl = btnapplyall
                Else
                    btnapplyall.Visible = False
                    ctl = p
                End If
                If ctl Is Nothing Then ctl = gpbseries
                gbpZAxis.Top = AfterControl(ctl)
                gbpZAxis.Width = gpbseries.Width
                gbpZAxis.Left = gpbseries.Left
                ' The Z-axis group is shown only for a 3D chart whose series is a line or point
                ' series.
                gbpZAxis.Visible = chart.Is3D And hasZAxis
                chkdatanull.Checked = selected_series.ShowNulls
                chkshadow.Checked = selected_series.has_shadow
                SetTbSeriesChk(GetChartType)
                chkSecondAxis.Checked = selected_series.Series.IsDisplayedOnAxis(StandardAxis.SecondaryY)
                chkscumm.Checked = selected_series.cummulative

            End If
        Catch ex As Exception

        End Try
        loading_series = False
    End Sub
    ''' <summary>
    ''' Fills the point panel. The Z-axis group is usable only in 3D. PointStyle's enum value is
    ''' used as the combo index, so the combo's item order must match the enum. Size is scaled by 10
    ''' for the integer slider, so a size of 2.5 gives 25.
    ''' </summary>
    Private Sub SetPointControls(ByVal point As PointSeries)

        Try
            If point Is Nothing Then Exit Sub

            'set data controls first
            If chart.Is3D Then
                gbpZAxis.Enabled = True

            Else
                gbpZAxis.Enabled = False
            End If
            cmbPointType.SelectedIndex = point.PointStyle
            hsbPointsSize.Value = point.Size * 10

        Catch ex As Exception
            err_msg_simple("dbachart > SetPointControls: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Bubble sizes are scaled by 10 for the sliders. The inner Try keeps an out-of-range size from
    ''' stopping the style and size-column setup that follows.
    ''' </summary>
    Private Sub SetBubbleControls(ByVal bubb As BubbleSeries)

        Try
            If bubb Is Nothing Then Exit Sub

            'set data controls first
            Try
                hsbubmin.Value = bubb.MinSize * 10
                hsbubmax.Value = bubb.MaxSize * 10
            Catch : End Try
            cmbbub.SelectedIndex = bubb.BubbleStyle
            loadcols(cmbbubsizze, selected_series.bubble_sizecol)
        Catch ex As Exception
            err_msg_simple("dbachart > SetBubbleControls: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Area depth is meaningful only in 3D, so its slider is disabled and left unchanged in 2D.
    ''' </summary>
    Private Sub SetAreaControls(ByVal area As AreaSeries)

        Try
            If area Is Nothing Then Exit Sub

            'set data controls first
            If chart.Is3D Then
                hsbAreaDepth.Enabled = True
                hsbAreaDepth.Value = area.DepthPercent
            Else
                hsbAreaDepth.Enabled = False

            End If

            chkAreaDropLines.Checked = area.DropLines

        Catch ex As Exception
            err_msg_simple("dbachart > SetAreaControls: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' BarStyle's enum value is the combo index; width is shown as is, and depth is loaded only in
    ''' 3D.
    ''' </summary>
    Private Sub SetBarControls(ByVal bar As BarSeries)

        Try
            If bar Is Nothing Then Exit Sub

            'set data controls first
            cmbBarStyle.SelectedIndex = bar.BarStyle
            hsbBarWidth.Value = bar.WidthPercent
            If chart.Is3D Then
                hsbDepth.Enabled = True
                hsbDepth.Value = bar.DepthPercent
            Else
                hsbDepth.Enabled = False

            End If

        Catch ex As Exception
            err_msg_simple("dbachart > SetBarControls: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' PieStyle's enum value is the combo index; the rotation slider takes BeginAngle directly.
    ''' </summary>
    Private Sub SetPieControls(ByVal pie As PieSeries)
        Try
            cmbPieStyle.SelectedIndex = pie.PieStyle
            hsbRotatePie.Value = pie.BeginAngle

        Catch ex As Exception
            err_msg_simple("dbachart > SetBarControls: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the line panel. Depth and fill are disabled for Plain lines in 3D, and for Plain or
    ''' Steps lines in 2D. Border width is scaled by 10 and marker height by 20, so a height of 1.5
    ''' gives 30. The chart is redrawn at the end.
    ''' </summary>
    Private Sub SetLineControls(ByVal line As LineSeries)

        Try

            If chart.Is3D Then
                hsbLineDepth.Enabled = True
                cmbLineStyle.Enabled = True
                cmbLineStyle.SelectedIndex = line.LineStyle
                hsbLineDepth.Value = line.DepthPercent
                hsbBorderWidth.Value = line.LineBorder.Width * 10
                btnLineFill.Enabled = True
                If line.LineStyle = LineSeriesStyle.Plain Then
                    hsbLineDepth.Enabled = False
                    btnLineFill.Enabled = False
                End If

            Else
                cmbLineStyle.SelectedIndex = line.LineStyle
                hsbLineDepth.Value = line.DepthPercent
                hsbBorderWidth.Value = line.LineBorder.Width * 10
                hsbLineDepth.Enabled = True
                cmbLineStyle.Enabled = True
                btnLineFill.Enabled = True
                If line.LineStyle = LineSeriesStyle.Plain Or line.LineStyle = LineSeriesStyle.Steps Then
                    hsbLineDepth.Enabled = False
                    btnLineFill.Enabled = False
                End If
            End If
            chkShowPoints.Checked = line.Markers.Visible
            cmbPointStyle.SelectedIndex = line.Markers.Style
            hsbPointStyle.Value = line.Markers.Height * 20
            RefreshChart()

        Catch ex As Exception
            err_msg_simple("dbachart > SetBarControls: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Default label settings: labels on, the middle alignment entry, a label on every point, and
    ''' the first format.
    ''' </summary>
    Private Sub SetLabels()
        Try
            chkShowLabel.Checked = True
            cmbAlignment.Enabled = True
            cmbAlignment.SelectedIndex = 1
            txtlabelNum.Enabled = True
            txtlabelNum.Text = 1
            cmbLabelDisplay.SelectedIndex = 0

        Catch : End Try
    End Sub
    ''' <summary>
    ''' Makes sure a format is chosen, then runs the format and show-label handlers directly with
    ''' Nothing arguments. Those handlers therefore must not depend on sender or e.
    ''' </summary>
    Private Sub DisplayLabels()
        Try
            cmbLabelDisplay.Enabled = True
            If cmbLabelDisplay.SelectedIndex = -1 Then
                cmbLabelDisplay.SelectedIndex = 0
                cmbLabelDisplay_SelectedIndexChanged(Nothing, Nothing)
            Else
                cmbLabelDisplay_SelectedIndexChanged(Nothing, Nothing)

            End If
            chkShowLabel_CheckedChanged(Nothing, Nothing)
        Catch : End Try
    End Sub

    ''' <summary>
    ''' The title is stored both on the series wrapper and as the Xceed series name; the axis titles
    ''' are rebuilt because they can draw on series names.
    ''' </summary>
    Private Sub txtstitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtstitle.TextChanged
        Try
            If selected_series Is Nothing = False Then
                selected_series.SeriesTitle = txtstitle.Text
                If selected_series.Series Is Nothing = False Then
                    selected_series.Series.Name = txtstitle.Text
                    chart.SetAxisTitles(xc.Charts(0), False, True)
                    RefreshChart()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the fill editor for the selected bar or line series. Pie and other types open nothing,
    ''' but the chart is still redrawn.
    ''' </summary>
    Private Sub comscolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'set color for selected series
        Try
            If selected_series Is Nothing = False Then
                If selected_series.Series Is Nothing = False Then
                    Select Case selected_series.SeriesType
                        Case "bar"

                            Dim s As Xceed.Chart.Core.BarSeries = selected_series.Series
                            s.BarFillEffect.ShowEditor()
                        Case "line"
                            Dim s As Xceed.Chart.Core.LineSeries = selected_series.Series
                            s.LineFillEffect.ShowEditor()
                        Case "pie"
                        Case Else

                    End Select
                    RefreshChart()
                End If
            End If
        Catch : End Try
    End Sub

End Class
