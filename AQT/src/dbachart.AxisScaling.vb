' Handles the chart editor form's events for the legend, label text, series order and type, axis
' scaling, axis minimum and maximum, tick spacing and secondary Y assignment. Most handlers return
' early while TabLoading or loading_series is set, so filling the controls does not write values
' back into the chart. A handler then copies the control value into the chart model, the selected
' axis or the selected series, and either redraws with RefreshChart or rebuilds with do_chart when
' the series or axes change. The shared fields selected_series, selected_seriesL, selected_axis,
' selected_label and the Xaxis, Zaxis and DateAxis flags decide which object an edit reaches.
' Minimum and maximum edits come from the check boxes, text boxes, buttons and date dialog, and
' all of them end in SetMinMax.
Option Strict Off
Option Explicit On

Imports Xceed.Chart
Imports Xceed.Chart.Core
Imports Xceed.Chart.Standard
Imports Xceed.Chart.Utilities
Imports Syncfusion.XlsIO
Imports System.Data.OleDb
Imports Xceed.Grid
Imports Xceed.Editors
Imports System.Windows.Forms


Partial Friend Class dbachart
    Inherits System.Windows.Forms.Form
    '---------------------------------------
    'Legend events
    '---------------------------------------

    Private Sub SetLegendControls(ByVal showLegend As Boolean, ByVal stype As String)
        Try
            ' The legend group boxes are enabled only while a legend is shown. The labels group
            ' also requires a pie chart, so showLegend True with stype "bar" leaves
            ' gpbLegendLabels disabled.
            If showLegend Then
                gpbLegendLayout.Enabled = True
                gpbLegendTitles.Enabled = True
                hsbTrans.Enabled = True
                If stype = "pie" Then
                    gpbLegendLabels.Enabled = True
                Else
                    gpbLegendLabels.Enabled = False
                End If
            Else
                gpbLegendLayout.Enabled = False
                gpbLegendTitles.Enabled = False
                hsbTrans.Enabled = False
                gpbLegendLabels.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtChartLabel_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtChartLabel.TextChanged
        Try
            ' Returning while TabLoading is set stops the text loaded into the box from being
            ' written back as a user edit.
            If TabLoading Then Exit Sub
            Dim s As String = txtChartLabel.Text
            ' The caption keeps the text as typed. The visible label and the list entry get the
            ' text after chart.Replace_Chart_Parms has changed it.
            If selected_chart_caption IsNot Nothing Then
                selected_chart_caption.labeltext = s
            End If
            s = chart.Replace_Chart_Parms(s)
            selected_label.Text = s
            ' The list row is updated only when a row is selected, because SelectedIndex is -1
            ' when none is.
            If Me.lstlabel.SelectedIndex > -1 Then lstlabel.Items.Item(lstlabel.SelectedIndex) = s
            RefreshChart()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub chkother_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkother.Click
        Try
            ' The option is stored on the chart model and the chart is rebuilt through do_chart,
            ' not just redrawn. chkdatanull uses the same flag pattern.
            chart.ExcludeUseOther = chkother.Checked
            Call do_chart(False, True, False, False, False)
        Catch ex As Exception
            err_msg_simple("chkother", ex.Message, "")
        End Try
    End Sub
    Private Sub chkdatanull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdatanull.Click
        Try
            ' The null setting belongs to one series, so nothing happens without a selected
            ' series.
            If selected_series Is Nothing Then Exit Sub
            selected_series.ShowNulls = chkdatanull.Checked
            Call do_chart(False, True, False, False, False)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnup.Click
        Try
            move_lstseries_item(True)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btndown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndown.Click
        Try
            move_lstseries_item(False)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reorders series by swapping SeqNo values with the neighbour above or below, then rebuilds
    ''' the list and the chart. For example, moving index 2 up sets i to 1, and items 2 and 1
    ''' exchange SeqNo values. If nothing is selected, or the neighbour index falls outside the
    ''' list, Items.Item throws and err_msg_simple reports it.
    ''' </summary>
    Private Sub move_lstseries_item(ByVal moveup As Boolean)
        Try
            Dim sel_chartseries As AQTChartSeries
            Dim adj_chartseries As AQTChartSeries
            Dim i As Int16 = lstSeries.SelectedIndex
            sel_chartseries = lstSeries.Items.Item(i)
            If moveup = True Then
                i = i - 1
            Else
                i = i + 1
            End If
            adj_chartseries = lstSeries.Items.Item(i)
            Dim iseq As Int16 = sel_chartseries.SeqNo
            sel_chartseries.SeqNo = adj_chartseries.SeqNo
            adj_chartseries.SeqNo = iseq
            ' selected_series is cleared before the list is reloaded at the new position i, so the
            ' rebuild starts with no series selected.
            selected_series = Nothing
            load_lstseries(lstSeries, i)
            Call do_chart(False, False, True, False, True)
            ' The series check state is reset for the current chart type after the new order has
            ' been charted.
            SetTbSeriesChk(GetChartType())
        Catch ex As Exception
            err_msg_simple("dbachart > move_lstseries_item: ", ex.Message, "")
        End Try
    End Sub
    Private Sub lstseriesL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstseriesL.SelectedIndexChanged
        Try
            If lstseriesL.SelectedItem Is Nothing Then Exit Sub
            ' Only an AQTChartSeries item replaces selected_seriesL. Any other item keeps the
            ' earlier selection, but Load_Labels still runs.
            If TypeOf lstseriesL.SelectedItem Is AQTChartSeries Then selected_seriesL = CType(lstseriesL.SelectedItem, AQTChartSeries)
            Load_Labels()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbRowsCols_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRowsCols.SelectedIndexChanged
        Try
            If TabLoading Then Exit Sub
            ' The combo index is stored directly as the legend ExpandMode, so the combo items must
            ' follow the LegendExpandMode order. The row count box is used only in RowsFixed mode.
            xc.Legends(0).Data.ExpandMode = cmbRowsCols.SelectedIndex
            If xc.Legends(0).Data.ExpandMode = LegendExpandMode.RowsFixed Then
                nudRow.Enabled = True
            Else
                nudRow.Enabled = False
            End If
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbXLabels_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbXLabels.SelectedIndexChanged
        Try
            If TabLoading Then Exit Sub
            ' The combo index is cast to PredefinedTextLayout, so the combo items must follow that
            ' enum. The X axis also stores the index on the chart model and the Z axis stores it
            ' as the label alignment. The selected axis always gets the layout.
            Dim pdlayout As PredefinedTextLayout = CType(cmbXLabels.SelectedIndex, PredefinedTextLayout)
            If Xaxis Then chart.PreDefinedTextLayout = cmbXLabels.SelectedIndex
            If Zaxis Then
                chart.ZAxisLabelAlignment = pdlayout
            End If
            selected_axis.SetPredefinedTextLayout(pdlayout)
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menscript.Click
        Try
            ' The save reminder appears once and is not repeated while HaveDoneChartMessage stays
            ' True.
            If HaveDoneChartMessage = False Then
                MsgBox("Note: before running your Chart script, you must save the chart with File > Save Chart")
                HaveDoneChartMessage = True
            End If
            ' The save file name and the caption button text are copied to the chart before
            ' ToScript, so the script shows the current values.
            chart.saveFileName = SaveFileName
            chart.ChartCaption = sbutt.Text
            msg_box(chart.ToScript(xc, False), Me, "Chart script statement", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtlabelNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlabelNum.ValueChanged
        Try
            If TabLoading Then Exit Sub
            If selected_seriesL Is Nothing Then Exit Sub
            If selected_seriesL.Series Is Nothing Then Exit Sub
            ' DrawEvery is set on the series chosen in lstseriesL, which is selected_seriesL and
            ' not selected_series.
            selected_seriesL.Series.DataLabels.DrawEvery = txtlabelNum.Value

            RefreshChart()
        Catch ex As Exception
            err_msg_simple("dbachart > selectedindexchanged: ", ex.Message, "")
        End Try
    End Sub


    ''' <summary>
    ''' Both legend display combos share this handler. The format is built from both combos together
    ''' and applies only to pie series.
    ''' </summary>
    Private Sub cmbDisplay1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLegendDisplay2.SelectedIndexChanged, cmbLegendDisplay1.SelectedIndexChanged
        Try
            If TabLoading Then Exit Sub
            If selected_series Is Nothing Then Exit Sub
            If selected_series.Series Is Nothing Then Exit Sub
            If selected_series.SeriesType <> "pie" Then Exit Sub
            Dim s As SeriesBase = selected_series.Series

            s.Legend.Format = LabelFormat(cmbLegendDisplay1, cmbLegendDisplay2)
            RefreshChart()
        Catch ex As Exception
            err_msg_simple("dabchart > cmbLabelDisplay_SelectedIndexChanged: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' There is no TabLoading check here, so setting the box during loading also stores the flag
    ''' and rebuilds the chart.
    ''' </summary>
    Private Sub chkScaling_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScaling.CheckedChanged
        chart.ScalingSelected = chkScaling.Checked
        do_chart(False, False, True, False, False)
    End Sub
    ''' <summary>
    ''' Chooses the X axis scale. Scaling is used only when the box is checked and
    ''' chart.CanUseScaling allows it. Label column type "D" gives a DateTime scale with the custom
    ''' date format from the options, "S" a short date, "T" a short time, and "C" or "N" a numeric
    ''' scale. Any other type leaves the scale mode as it was but still marks scaling as selected.
    ''' Without scaling the axis goes back to Dimension mode with number formatting.
    ''' </summary>
    Private Sub SetScalingMode()
        Try
            Dim axisX As Axis = xc.Charts(0).Axis(StandardAxis.PrimaryX)
            ' And rather than AndAlso means chart.CanUseScaling is evaluated even when the box is
            ' unchecked.
            If chkScaling.Checked And chart.CanUseScaling Then
                Select Case chart.LabelColType
                    Case "D"
                        SetXScaleMode(True)
                        axisX.ValueFormatting.Format = ValueFormat.Custom
                        axisX.ValueFormatting.CustomFormat = Module1.opt.date_format.valueS
                    Case "S"
                        SetXScaleMode(True)
                        axisX.ValueFormatting.Format = ValueFormat.ShortDate
                    Case "T"
                        SetXScaleMode(True)
                        axisX.ValueFormatting.Format = ValueFormat.ShortTime
                    Case "C", "N"
                        axisX.ValueFormatting.Format = ValueFormat.Number
                        SetXScaleMode(False)
                End Select
                chart.ScalingSelected = True
            Else
                axisX.ScaleMode = AxisScaleMode.Dimension
                axisX.ValueFormatting.Format = ValueFormat.Number
                chart.ScalingSelected = False
            End If
        Catch ex As Exception
            err_msg_simple("dbachart > chkScaling: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the X axis to a DateTime scale when d is True, or to a Numeric scale when it is False,
    ''' and turns on automatic minimum, maximum and labels for it. In the numeric case the
    ''' logarithmic scale is reset as well, so both numeric-style scales start from automatic
    ''' limits.
    ''' </summary>
    Private Sub SetXScaleMode(ByVal d As Boolean)
        Try
            Dim axisX As Axis = xc.Charts(0).Axis(StandardAxis.PrimaryX)
            If d Then
                axisX.ScaleMode = AxisScaleMode.DateTime
                CType(axisX.DateTimeScale, AxisScaleValue).AutoMax = True
                CType(axisX.DateTimeScale, AxisScaleValue).AutoMin = True
                CType(axisX.DateTimeScale, AxisScale).AutoLabels = True
            Else
                axisX.ScaleMode = AxisScaleMode.Numeric
                CType(axisX.NumericScale, AxisScaleValue).AutoMax = True
                CType(axisX.NumericScale, AxisScaleValue).AutoMin = True
                CType(axisX.NumericScale, AxisScale).AutoLabels = True
                CType(axisX.LogarithmicScale, AxisScaleValue).AutoMax = True
                CType(axisX.LogarithmicScale, AxisScaleValue).AutoMin = True
                CType(axisX.LogarithmicScale, AxisScale).AutoLabels = True
            End If
        Catch ex As Exception
            err_msg_simple("dbachart > SetXScaleMode: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Before the dialog opens, it is given the database, the current text and the label column
    ''' type. An empty dbadate_result leaves txtMin and the axis unchanged.
    ''' </summary>
    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
        Try
            dbadate.db = db
            dbadate.indate = txtMin.Text
            dbadate.datatype = chart.LabelColType
            dbadate.ShowDialog()
            If dbadate_result <> "" Then
                txtMin.Text = dbadate_result
                SetMinMax(True)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as btnMin_Click for the maximum and applies the result with SetMinMax(False).
    ''' </summary>
    Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
        Try
            dbadate.db = db
            dbadate.indate = txtMax.Text
            dbadate.datatype = chart.LabelColType
            dbadate.ShowDialog()
            If dbadate_result <> "" Then
                txtMax.Text = dbadate_result
                SetMinMax(False)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A checked box means an automatic minimum, so the manual controls are disabled. The date
    ''' picker button is enabled only on a date axis, since Not binds tighter than And.
    ''' </summary>
    Private Sub ckbMin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbMin.CheckedChanged
        Try
            If TabLoading Then Exit Sub
            Dim b As Boolean = ckbMin.Checked
            txtMin.Enabled = Not b
            btnMin.Enabled = Not b And DateAxis
            commin.Enabled = Not b
            commin.Enabled = Not b

            ' A date axis changes only its DateTime scale. Other axes change both the numeric and
            ' the logarithmic scale, so switching between those two keeps the setting.
            If DateAxis Then
                CType(selected_axis.DateTimeScale, AxisScaleValue).AutoMin = b
            Else
                CType(selected_axis.NumericScale, AxisScaleValue).AutoMin = b
                CType(selected_axis.LogarithmicScale, AxisScaleValue).AutoMin = b
            End If
            ' When the minimum becomes manual, txtMin is seeded from the chart: the X axis uses
            ' the label value and other axes use the axis value. A Nothing result keeps the
            ' existing text.
            If Not ckbMin.Checked Then
                Dim s As String
                If Xaxis Then
                    s = chart.MinMaxLabelValue(xc.Charts(0), True)
                Else
                    s = chart.MinMaxAxisValue(xc.Charts(0), selected_axis, True)
                End If
                If s IsNot Nothing Then txtMin.Text = s
                ' If the text is still empty, a date axis opens the picker and a numeric axis
                ' starts at "0".
                If txtMin.Text = "" Then
                    If DateAxis Then
                        btnMin_Click(Nothing, Nothing)
                    Else
                        txtMin.Text = "0"
                    End If
                End If
                SetMinMax(True)
            End If
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Matches ckbMin_CheckedChanged for the maximum. A numeric axis gets no "0" default, so an
    ''' empty txtMax reaches SetMinMax and Val turns it into 0.
    ''' </summary>
    Private Sub ckbMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbMax.CheckedChanged
        Try
            If TabLoading Then Exit Sub
            Dim b As Boolean = ckbMax.Checked
            txtMax.Enabled = Not b
            btnMax.Enabled = Not b And DateAxis
            commax.Enabled = Not b
            If DateAxis Then
                CType(selected_axis.DateTimeScale, AxisScaleValue).AutoMax = b
            Else
                CType(selected_axis.NumericScale, AxisScaleValue).AutoMax = b
                CType(selected_axis.LogarithmicScale, AxisScaleValue).AutoMax = b
            End If
            If Not ckbMax.Checked Then
                Dim s As String
                If Xaxis Then
                    s = chart.MinMaxLabelValue(xc.Charts(0), False)
                Else
                    s = chart.MinMaxAxisValue(xc.Charts(0), selected_axis, False)
                End If
                If s IsNot Nothing Then txtMax.Text = s
                If txtMax.Text = "" Then
                    If DateAxis Then btnMax_Click(Nothing, Nothing)
                End If
                SetMinMax(False)
            End If
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbDateFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Applies a tick limit in the way the axis scale mode needs. Numeric and logarithmic scales
    ''' switch to CustomStep before MaxTickCount is set. A Dimension axis stores the count as data
    ''' points between labels. With no selected axis the chart is only redrawn.
    ''' </summary>
    Private Sub UpdateMaxTickCount(ByVal nCount As Integer)
        Try
            If selected_axis Is Nothing = False Then
                Select Case selected_axis.ScaleMode
                    Case AxisScaleMode.DateTime
                        CType(selected_axis.DateTimeScale, AxisScaleValue).MaxTickCount = nCount
                    Case AxisScaleMode.Numeric
                        selected_axis.NumericScale.MajorTickMode = MajorTickModeNumeric.CustomStep
                        CType(selected_axis.NumericScale, AxisScaleValue).MaxTickCount = nCount
                    Case AxisScaleMode.Dimension
                        selected_axis.DimensionScale.NumberOfDataPointsBetweenLabels = nCount
                    Case AxisScaleMode.Logarithmic
                        selected_axis.LogarithmicScale.MajorTickMode = MajorTickModeLogarithmic.CustomStep
                        CType(selected_axis.LogarithmicScale, AxisScaleValue).MaxTickCount = nCount
                End Select
            End If
            RefreshChart()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Only Numeric and Logarithmic axes change: the tick mode becomes NumberOfTicks and nCount
    ''' goes into CustomStep. The method has no null check on selected_axis and does not call
    ''' RefreshChart.
    ''' </summary>
    Public Sub UpdateNumberOfTicks(ByVal nCount As Double)
        If selected_axis.ScaleMode = AxisScaleMode.Numeric Then
            selected_axis.NumericScale.MajorTickMode = MajorTickModeNumeric.NumberOfTicks
            selected_axis.NumericScale.CustomStep = nCount
        End If
        If selected_axis.ScaleMode = AxisScaleMode.Logarithmic Then
            selected_axis.LogarithmicScale.MajorTickMode = MajorTickModeLogarithmic.NumberOfTicks
            selected_axis.LogarithmicScale.CustomStep = nCount
        End If
    End Sub
    ''' <summary>
    ''' Writes the minimum or maximum from its text box to the selected axis. A non-date axis uses
    ''' Val, which reads the leading number, so "12abc" gives 12 and "" gives 0, and the value goes
    ''' to both the numeric and the logarithmic scale.
    ''' </summary>
    Private Sub SetMinMax(ByVal min As Boolean)
        'possibly for non-date-time
        Try
            Dim axis As Axis = selected_axis
            If Not DateAxis Then
                If min Then
                    CType(axis.NumericScale, AxisScaleValue).Min = Val(txtMin.Text)
                    CType(axis.LogarithmicScale, AxisScaleValue).Min = Val(txtMin.Text)
                Else
                    CType(axis.NumericScale, AxisScaleValue).Max = Val(txtMax.Text)
                    CType(axis.LogarithmicScale, AxisScaleValue).Max = Val(txtMax.Text)
                End If
            Else
                ' adjustment necessary so date formatting is recognised
                Dim msg As String = "Value is not a valid Date"
                ' Date text is checked with IsDate, then parsed and stored as an OLE Automation
                ' double. Invalid text shows a message and leaves the scale unchanged, but the
                ' chart is still redrawn.
                If min Then
                    If IsDate(txtMin.Text) Then
                        CType(axis.DateTimeScale, AxisScaleValue).Min = Date.Parse(txtMin.Text).ToOADate
                    Else
                        MessageBox.Show(msg)
                    End If
                Else
                    If IsDate(txtMax.Text) Then
                        CType(axis.DateTimeScale, AxisScaleValue).Max = Date.Parse(txtMax.Text).ToOADate
                    Else
                        MessageBox.Show(msg)
                    End If
                End If
            End If
            RefreshChart()
        Catch ex As Exception
            err_msg_simple("dbachart > SetMinMax: ", ex.Message, "")
        End Try
    End Sub

    Private Sub ckbMonthStep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbMonthStep.CheckedChanged
        Try
            ' A month step replaces the custom-step tick mode, so the tick count box is disabled
            ' while it is active. Unchecking the box goes back to CustomStep.
            If ckbMonthStep.Checked Then
                txtMonthStep.Enabled = True
                selected_axis.DateTimeScale.MajorTickMode = MajorTickModeDateTime.MonthsStep
                selected_axis.DateTimeScale.MonthsStep = txtMonthStep.Value
                txtTickCount.Enabled = False
            Else
                txtMonthStep.Enabled = False
                selected_axis.DateTimeScale.MajorTickMode = MajorTickModeDateTime.CustomStep
                txtTickCount.Enabled = True
            End If
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtMonthStep_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMonthStep.ValueChanged
        Try
            ' MonthsStep is written whether or not ckbMonthStep is checked.
            selected_axis.DateTimeScale.MonthsStep = txtMonthStep.Value
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtMin_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMin.Leave
        Try
            ' Leaving the box applies the typed minimum in the same way as the commin button.
            SetMinMax(True)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtMax_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMax.Leave
        Try
            ' Leaving the box applies the typed maximum in the same way as the commax button.
            SetMinMax(False)
        Catch
        End Try
    End Sub

    Private Sub cmbseriestype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbseriestype.SelectedIndexChanged
        Try
            ' The type changes only for real user picks: not during series or tab loading, and
            ' only with both a series and an item selected.
            If loading_series Then Exit Sub
            If selected_series Is Nothing = False _
            And cmbseriestype.SelectedItem Is Nothing = False _
            And TabLoading = False Then
                selected_series.SeriesType = CStr(cmbseriestype.SelectedItem)
                Call do_chart(False, False, True, False, False)
                ' After the rebuild, the series info and controls are reloaded so they match the
                ' new type.
                Load_Series_Info()
                Load_SeriesControls()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ChangeChartType(ByVal seriesType As String)
        Try
            ' Only a type that is already in lstcharttype is selected. The controls are then
            ' reloaded with tc.SelectedIndex.
            If lstcharttype.Items.Contains(seriesType) Then
                lstcharttype.SelectedItem = seriesType
                Call Load_Controls(tc.SelectedIndex)
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub hsbBorderWidth_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbBorderWidth.Scroll
        Try
            Dim lineSeries As LineSeries = CType(selected_series.Series, LineSeries)
            ' The scroll value is divided by 10 and CInt rounds to even, so 25 gives 2 and 35
            ' gives 4. For a series that is not a LineSeries, CType throws and the catch skips
            ' both the width change and the redraw.
            If lineSeries IsNot Nothing Then lineSeries.LineBorder.Width = CInt(hsbBorderWidth.Value / 10)
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub commin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles commin.Click
        Try
            SetMinMax(True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub commax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles commax.Click
        Try
            SetMinMax(False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ckbPointSeries(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbPoint.CheckedChanged
        Try

            If loading_series Then Exit Sub
            ' The check box sets chart.ShowZaxis and the chart is rebuilt. The handler is skipped
            ' while series are loading.
            chart.ShowZaxis = ckbPoint.Checked
            Call do_chart(False, False, True, False, False)

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Private Sub LoadZAxis()
        Try

        Catch ex As Exception
        End Try

    End Sub


    Private Sub btnHeaderProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLbelProp.Click
        ' Opens the text property editor of the selected label and redraws afterwards. With no
        ' label selected it does nothing.
        If selected_label IsNot Nothing Then
            selected_label.TextProps.ShowEditor()
            RefreshChart()
        End If
    End Sub


    ''' <summary>
    ''' Moves the selected series between the primary and the secondary Y axis by turning its
    ''' display on for one axis and off for the other.
    ''' </summary>
    Private Sub chkSecondAxis_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSecondAxis.CheckedChanged
        Try
            If loading_series Then Exit Sub
            If selected_series Is Nothing = False _
            And cmbseriestype.SelectedItem Is Nothing = False _
            And TabLoading = False Then

                ' The code relies on axis items 0 and 1 of the first chart being the primary and
                ' the secondary Y axes whose visibility is set below.
                Dim axis1 As Axis = xc.Charts.Item(0).Axes.Item(0)
                Dim axis2 As Axis = xc.Charts.Item(0).Axes.Item(1)

                Dim Series As Series = selected_series.Series
                If Series Is Nothing Then Exit Sub

                Dim baseSeries As SeriesBase
                Dim newaxistype As StandardAxis
                If chkSecondAxis.Checked = True Then
                    newaxistype = StandardAxis.SecondaryY
                    baseSeries = Series
                    baseSeries.DisplayOnAxis(StandardAxis.PrimaryY, False)
                    baseSeries.DisplayOnAxis(StandardAxis.SecondaryY, True)
                Else
                    newaxistype = StandardAxis.PrimaryY
                    baseSeries = Series
                    baseSeries.DisplayOnAxis(StandardAxis.PrimaryY, True)
                    baseSeries.DisplayOnAxis(StandardAxis.SecondaryY, False)
                End If
                RefreshChart()

                Dim y1used As Boolean = False
                Dim y2used As Boolean = False

                ' After the move, every series is checked. Axis item 1 is shown if any series is
                ' on SecondaryY, and axis item 0 is shown if any series is not. For example, with
                ' two series and one moved to the secondary axis both axes are shown, and with
                ' every series on the secondary axis item 0 is hidden.
                For Each Series In xc.Charts.Item(0).Series
                    baseSeries = Series
                    If baseSeries.IsDisplayedOnAxis(StandardAxis.SecondaryY) Then
                        y1used = True
                    Else
                        y2used = True
                    End If
                Next

                axis1.Visible = y2used
                axis2.Visible = y1used

                ' The axis titles and series info are refreshed because the axis visibility may
                ' have changed.
                chart.SetAxisTitles(xc.Charts.Item(0), False, True)
                Load_Series_Info()
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub menref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menref.Click
        Try
            ChartRefresh()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ChartRefresh()
        Try
            ' The menu refresh rebuilds the chart with the first do_chart flag set to True, which
            ' the other handlers in this file leave False.
            Call do_chart(True, True, False, False, False)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub menpanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menpanel.Click
        Try
            ' Panel1Collapsed is set to the opposite of menpanel.Checked, so the panel shows while
            ' the menu item is checked.
            sc.Panel1Collapsed = Not menpanel.Checked
        Catch ex As Exception
        End Try
    End Sub
End Class
