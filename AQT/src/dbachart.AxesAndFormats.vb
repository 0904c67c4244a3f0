' Handlers on the chart form that edit series and axis appearance: each reads the selected series
' or axis, writes the control's value into the chart object and redraws with RefreshChart.
' Choosing an entry in lstAxes sets selected_axis, Xaxis and Zaxis, which Load_Axis_Info,
' SetDataFormat and setScalingControls then read to fill the axis tab. Load_Axis_Info sets
' TabLoading while it fills controls, so that cmbdataformat's handler does not write the loaded
' values back to the axis. LoadDataFormat must fill the format combo before SetDataFormat picks an
' index, because the indexes follow the order in which items are added. Most handlers catch
' exceptions and ignore them, so a failed step leaves the chart as it was.
Imports Xceed.Chart.Core
Imports Syncfusion.Windows.Forms.Tools
Imports Xceed.Chart.Utilities
Partial Friend Class dbachart
    Inherits System.Windows.Forms.Form

    Private Sub menced_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menced.Click
        Try
            ' Once the editor closes, the controls on the current tab are reloaded so they show
            ' any changes made in the editor.
            xc.ShowEditor()
            Load_Controls(tc.SelectedIndex)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chklabelnull_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklabelnull.CheckedChanged
        Try
            ' settingListBoxes is set while the list boxes are filled from code; without this
            ' guard each of those changes would rebuild the chart.
            If settingListBoxes Then Exit Sub
            do_chart(False, False, True, False, False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkshadow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkshadow.CheckedChanged
        Try
            ' The check box is also set from code while loading_series is true; the guard keeps
            ' that from being written back to the series.
            If loading_series = False And Not selected_series Is Nothing Then
                selected_series.Shadow = chkshadow.Checked
                RefreshChart()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub menlocked_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menlocked.Click
        Try
            ' The menu item's own checked state decides the lock, so the menu and the toolbar
            ' button stay in step through ChartLocked.
            ChartLocked(menlocked.Checked)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the read-only flag and updates the controls. Only when unlocking, it reloads the query
    ''' columns and the list boxes and marks the columns as loaded. It ends by setting both the menu
    ''' check and the toolbar button, so either one can start the change and both show the result.
    ''' </summary>
    Private Sub ChartLocked(ByVal lock As Boolean)
        Try
            Dim loadedcols As Boolean = False
            readOnlyChart = lock
            setControls()
            If readOnlyChart = False Then
                load_cols(chart.querycols, loadedcols)
                SetListBoxes()
                HaveLoadedCols = True
            End If
            menlocked.Checked = lock
            butt_setchecked(ts, "ChartLock", lock)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub statmsg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles statmsg.Click
        Try
            ' Only texts longer than 30 characters are opened in a message box; shorter ones are
            ' left in the status strip.
            If Len(statmsg.Text) > 30 Then
                msg_box((statmsg.Text), Me, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub statmsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles statmsg.TextChanged
        Try
            ' The status strip is recoloured and the layout redone each time the text changes.
            set_toolstrip_color(statmsg)
            do_resize()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbzaxis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbzaxis.SelectedIndexChanged
        Try
            ' Skipped while loading_series is set; otherwise the chosen column name is stored and
            ' the chart is rebuilt with the same do_chart flags that chklabelnull uses.
            If Not loading_series Then
                chart.ZAxisColName = cmbzaxis.SelectedItem
                do_chart(False, False, True, False, False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbPointType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPointType.SelectedIndexChanged
        Try
            ' Assigning to a PointSeries variable throws when the selected series is of another
            ' kind or is Nothing; the empty Catch then leaves the chart unchanged. The same holds
            ' for the other point and area handlers below.
            Dim pst As Xceed.Chart.Core.PointSeries = selected_series.Series
            ' The style comes straight from the combo index, so the combo's items must be in the
            ' same order as the point style values.
            pst.PointStyle = cmbPointType.SelectedIndex
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPointsColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPointsColor.Click
        Try
            Dim pst As Xceed.Chart.Core.PointSeries = selected_series.Series
            ' RefreshChart runs only when the editor returns True.
            If pst.PointFillEffect.ShowEditor Then RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub hsbPointsSize_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbPointsSize.Scroll
        Try
            Dim pst As Xceed.Chart.Core.PointSeries = selected_series.Series
            ' Scroll values below 2 are raised to 1. For example, 0 becomes 1, which gives a size
            ' of 0.1.
            If hsbPointsSize.Value < 2 Then hsbPointsSize.Value = 1
            ' The size is a tenth of the scroll value, so 25 gives a point size of 2.5.
            pst.Size = hsbPointsSize.Value / 10
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPointsBorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPointsBorder.Click
        Try
            Dim pst As Xceed.Chart.Core.PointSeries = selected_series.Series
            If pst.PointBorder.ShowEditor Then RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnAreaColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAreaColor.Click
        Try
            Dim pst As Xceed.Chart.Core.AreaSeries = selected_series.Series
            If pst.AreaFillEffect.ShowEditor Then RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub hsbAreaDepth_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbAreaDepth.Scroll
        Try
            Dim pst As Xceed.Chart.Core.AreaSeries = selected_series.Series
            ' Values below 2 are raised to 1, so the depth is never 0 percent. Any other value is
            ' used directly as the percentage.
            If hsbAreaDepth.Value < 2 Then hsbAreaDepth.Value = 1
            pst.DepthPercent = hsbAreaDepth.Value
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnAreaBorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAreaBorder.Click
        Try
            Dim pst As Xceed.Chart.Core.AreaSeries = selected_series.Series
            If pst.AreaBorder.ShowEditor Then RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkDropLines_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAreaDropLines.CheckedChanged
        Try
            Dim pst As Xceed.Chart.Core.AreaSeries = selected_series.Series
            pst.DropLines = chkAreaDropLines.Checked
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnYAxisText1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYAxisText1.Click
        Try
            ' Nothing is selected until lstAxes picks an entry, so the editor cannot open before
            ' then.
            If selected_axis Is Nothing Then Exit Sub
            If selected_axis.Text.ShowEditor Then RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnYaxisTile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYaxisTitle1.Click
        Try
            If selected_axis Is Nothing Then Exit Sub
            If selected_axis.TitleText.ShowEditor Then RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the axis that the tab edits, then fills the tab from it through Load_Axis_Info.
    ''' </summary>
    Private Sub lstAxes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAxes.SelectedIndexChanged
        'choose which Axes the user has selected, X, Y or Secondary axis
        Try
            Dim text_enable As Boolean = False
            ' Only the first character of the list entry chooses the axis; an unknown letter falls
            ' back to the primary Y axis below.
            selected_axis_type = Microsoft.VisualBasic.Left(lstAxes.SelectedItem, 1)
            Zaxis = False
            Select Case selected_axis_type
                Case "X"
                    selected_axis = xc.Charts(0).Axis(StandardAxis.PrimaryX)
                    text_enable = True
                Case "Y"
                    selected_axis = xc.Charts(0).Axis(StandardAxis.PrimaryY)
                Case "S"
                    selected_axis = xc.Charts(0).Axis(StandardAxis.SecondaryY)
                Case "Z"
                    selected_axis = xc.Charts(0).Axis(StandardAxis.Depth)
                    Zaxis = True
                    text_enable = True
                Case Else
                    selected_axis = xc.Charts(0).Axis(StandardAxis.PrimaryY)
            End Select
            ' Xaxis depends on the list position, not on the letter, so the X entry must stay at
            ' index 0.
            Xaxis = (lstAxes.SelectedIndex = 0)

            'set label position selection
            cmbXLabels.SelectedIndex = chart.Get_PreDefined_TextLayout(selected_axis)
            ' Only the X and Z axes enable the title box; for the Y and secondary axes lblaxistit
            ' is shown in its place.
            txtaxistit.Enabled = text_enable
            lblaxistit.Visible = Not (text_enable)
            Load_Axis_Info()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the properties of selected_axis into the axis tab controls. TabLoading is cleared
    ''' after the Try block, so it is reset even when a step throws.
    ''' </summary>
    Private Sub Load_Axis_Info()
        'user has selected an Axes, load selected Axes properties into tab
        Try
            TabLoading = True
            Dim a As Xceed.Chart.Core.Axis = selected_axis
            Dim isDate As String = ""
            DateAxis = False

            'labels
            txtaxistit.Text = selected_axis.Title

            'logarithmic option
            Dim can_use = (Not Xaxis) Or (chart.CanUseScaling And chkScaling.Checked)

            ' The title slider follows the offset Y or offset X, depending on the axis position's
            ' numeric value. An offset outside the slider range would make the Value assignment
            ' throw. In that case the slider is set to its minimum and the offset is rewritten to
            ' match. For example, with a 0 to 100 slider, an offset of 500 becomes 0.
            Select Case selected_axis.PredefinedPosition
                Case CType(3, AxisPredefinedPosition)
                    If selected_axis.TitleText.Offset.Y < hsbtitlepos.Minimum _
                    Or selected_axis.TitleText.Offset.Y > hsbtitlepos.Maximum Then
                        hsbtitlepos.Value = hsbtitlepos.Minimum
                        selected_axis.TitleText.Offset = New System.Drawing.Point(selected_axis.TitleText.Offset.X, hsbtitlepos.Value)
                    Else
                        hsbtitlepos.Value = selected_axis.TitleText.Offset.Y
                    End If

                Case CType(0, AxisPredefinedPosition)
                    ' This case compares and shows the absolute value of X. A negative offset
                    ' therefore shows as positive, and a reset writes back a positive offset.
                    If Math.Abs(selected_axis.TitleText.Offset.X) < hsbtitlepos.Minimum _
                    Or Math.Abs(selected_axis.TitleText.Offset.X) > hsbtitlepos.Maximum Then
                        hsbtitlepos.Value = hsbtitlepos.Minimum
                        selected_axis.TitleText.Offset = New System.Drawing.Point(Math.Abs(hsbtitlepos.Value), selected_axis.TitleText.Offset.Y)
                    Else
                        hsbtitlepos.Value = Math.Abs(selected_axis.TitleText.Offset.X)
                    End If

                Case CType(2, AxisPredefinedPosition)
                    If selected_axis.TitleText.Offset.X < hsbtitlepos.Minimum _
                    Or selected_axis.TitleText.Offset.X > hsbtitlepos.Maximum Then
                        hsbtitlepos.Value = hsbtitlepos.Minimum
                        selected_axis.TitleText.Offset = New System.Drawing.Point(hsbtitlepos.Value, selected_axis.TitleText.Offset.Y)
                    Else
                        hsbtitlepos.Value = selected_axis.TitleText.Offset.X
                    End If

            End Select
            ' Defaults the button wording to "Date"; the time and timestamp label types below
            ' replace it.
            isDate = "Date"

            chklogarithmic.Checked = (a.ScaleMode = AxisScaleMode.Logarithmic)
            chklogarithmic.Enabled = (Not Xaxis) Or (chkScaling.Checked)

            ' Continuous scaling on the X axis is treated as a date axis only for label types D, T
            ' and S. Month stepping is allowed for D and S but not for T.
            If chkScaling.Checked And Xaxis Then
                gpbAxesScaling.Enabled = True
                setScalingControls(True)
                DateAxis = True 'we are using a continuous axis scaling
                Select Case chart.LabelColType
                    Case "D"
                        ckbMonthStep.Enabled = True
                    Case "T"
                        isDate = "Time"
                        ckbMonthStep.Enabled = False
                    Case "S"
                        isDate = "Timestamp"
                        ckbMonthStep.Enabled = True
                    Case Else
                        DateAxis = False
                        ckbMonthStep.Enabled = False
                End Select

            Else
                ' Scaling controls start disabled here; for any axis other than X they are enabled
                ' again further down.
                gpbAxesScaling.Enabled = True
                setScalingControls(False)
            End If
            ' Formats can be edited for every axis but X, and for X only when scaling is checked.
            grpformat.Enabled = chkScaling.Checked Or (Not Xaxis)

            If isDate <> "" Then btnMin.Text = "Select " & isDate
            btnMax.Text = btnMin.Text
            btnMin.Enabled = DateAxis
            btnMax.Enabled = DateAxis
            gbyScaleDate.Enabled = DateAxis
            ' Date scale bounds are read as OLE automation dates, and 0 counts as unset and shows
            ' as a blank box.
            If DateAxis Then
                'autoscale minimum and maximum scale values
                ckbMin.Checked = a.DateTimeScale.AutoMin
                ckbMax.Checked = a.DateTimeScale.AutoMax
                'the check box for stepping month by month is enabled only if the user has chosen days on the x axis
                ckbMonthStep.Checked = (a.DateTimeScale.MajorTickMode = CType(4, MajorTickModeDateTime))
                If a.DateTimeScale.Max <> 0 Then txtMax.Text = Date.FromOADate(a.DateTimeScale.Max).ToString Else txtMax.Text = ""
                If a.DateTimeScale.Min <> 0 Then txtMin.Text = Date.FromOADate(a.DateTimeScale.Min).ToString Else txtMin.Text = ""
                txtMonthStep.Value = a.DateTimeScale.MonthsStep
                txtTickCount.Value = a.DateTimeScale.MaxTickCount
                ' The month step handler is called directly so the controls that depend on it
                ' match the values just loaded.
                ckbMonthStep_CheckedChanged(Nothing, Nothing)
            Else
                ckbMin.Checked = a.NumericScale.AutoMin
                ckbMax.Checked = a.NumericScale.AutoMax
                txtMax.Text = a.NumericScale.Max.ToString()
                txtMin.Text = a.NumericScale.Min.ToString()
                ' The second radio button stands for the numeric tick mode with value 2, and the
                ' first for any other mode.
                If a.NumericScale.MajorTickMode = CType(2, MajorTickModeNumeric) Then
                    rblab2.Checked = True
                Else : rblab1.Checked = True
                End If
                txtTickEvery.Text = a.NumericScale.CustomStep
            End If


            ' Y, secondary and Z axes always get enabled scaling controls, which replaces the
            ' False set earlier for a non-scaled X axis.
            If Not Xaxis Then
                gpbAxesScaling.Enabled = True
                setScalingControls(True)
            End If

            ' The Z axis reads its major grid flag from a different wall value than the other
            ' axes.
            If selected_axis_type = "Z" Then
                chkgridmaj.Checked = selected_axis.GetMajorShowAtWall(CType(0, Xceed.Chart.Core.ChartWallType))
            Else
                Dim show_grid As Boolean = selected_axis.GetMajorShowAtWall(CType(1, Xceed.Chart.Core.ChartWallType))
                chkgridmaj.Checked = show_grid
            End If
            btnMax.Enabled = DateAxis
            btnMin.Enabled = DateAxis
            ' CheckedChanged fires only when the value actually changes, so these handlers are
            ' called directly to make the min and max controls follow the loaded values.
            ckbMin_CheckedChanged(Nothing, Nothing)
            ckbMax_CheckedChanged(Nothing, Nothing)
            ' The format type is d, n or s from the label column for the X axis, and always n for
            ' the other axes.
            Dim datatype As String
            If Xaxis Then
                If chart.LabelColIsDate Then
                    datatype = "d"
                ElseIf chart.LabelColIsNumeric Then
                    datatype = "n"
                Else : datatype = "s"
                End If
            Else : datatype = "n"
            End If
            ' Text labels have no value format, so the format group is hidden and the date group
            ' moves up under the scaling group.
            If datatype = "s" Then
                grpformat.Visible = False
                gbyScaleDate.Top = AfterControl(gpbAxesScaling)
            Else
                grpformat.Visible = True
                LoadDataFormat(datatype)
                SetDataFormat(datatype, a.ValueFormatting.Format)
                gbyScaleDate.Top = AfterControl(grpformat)
            End If
        Catch ex As Exception
        End Try
        TabLoading = False
    End Sub

    ''' <summary>
    ''' Fills the format combo for the given type, always with Default at index 0. For d the order
    ''' is Default, Short Date, Long Date, Timestamp, Time, Custom, and for n it is Default,
    ''' Currency, Currency2, Scientific, Percent, Custom. Any other type leaves only Default.
    ''' SetDataFormat depends on these positions.
    ''' </summary>
    Private Sub LoadDataFormat(ByVal datatype As String)
        Try
            cmbdataformat.Items.Clear()
            cmbdataformat.Items.Add(New twovals("Default", "d"))
            If datatype = "d" Then
                cmbdataformat.Items.Add(New twovals("Short Date", "s"))
                cmbdataformat.Items.Add(New twovals("Long Date", "l"))
                cmbdataformat.Items.Add(New twovals("Timestamp", "ts"))
                cmbdataformat.Items.Add(New twovals("Time", "t"))
                cmbdataformat.Items.Add(New twovals("Custom", "cd"))
            ElseIf datatype = "n" Then
                cmbdataformat.Items.Add(New twovals("Currency", "c"))
                cmbdataformat.Items.Add(New twovals("Currency2", "c2"))
                cmbdataformat.Items.Add(New twovals("Scientific", "sc"))
                cmbdataformat.Items.Add(New twovals("Percent", "p"))
                cmbdataformat.Items.Add(New twovals("Custom", "cn"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns the axis format value back into a combo index, following the order set by
    ''' LoadDataFormat. It runs while TabLoading is set, so setting SelectedIndex here does not
    ''' write back to the axis.
    ''' </summary>
    Private Sub SetDataFormat(ByVal datatype As String, ByVal fmt As Xceed.Chart.Utilities.ValueFormat)
        Try
            txtcustformat.Text = ""
            If datatype = "d" Then
                Select Case fmt
                    Case CType(2, Xceed.Chart.Utilities.ValueFormat)
                        cmbdataformat.SelectedIndex = 0
                    Case CType(1, Xceed.Chart.Utilities.ValueFormat)
                        ' Value 1 is used both for Short Date and for a custom date. The custom
                        ' string decides: a string equal to the date format option selects index
                        ' 1, and any other selects Custom (index 5) and shows the string. Both
                        ' statements after Else belong to the Else branch.
                        If selected_axis.ValueFormatting.CustomFormat = opt.date_format.value Then cmbdataformat.SelectedIndex = 1 Else cmbdataformat.SelectedIndex = 5 : txtcustformat.Text = selected_axis.ValueFormatting.CustomFormat
                    Case CType(7, Xceed.Chart.Utilities.ValueFormat)
                        cmbdataformat.SelectedIndex = 2
                    Case CType(9, Xceed.Chart.Utilities.ValueFormat)
                        cmbdataformat.SelectedIndex = 3
                    Case CType(8, Xceed.Chart.Utilities.ValueFormat)
                        cmbdataformat.SelectedIndex = 4
                    Case Else
                        cmbdataformat.SelectedIndex = 0
                End Select
            ElseIf datatype = "n" Then
                Select Case fmt
                    Case CType(2, Xceed.Chart.Utilities.ValueFormat)
                        cmbdataformat.SelectedIndex = 0
                    Case CType(3, Xceed.Chart.Utilities.ValueFormat)
                        cmbdataformat.SelectedIndex = 1
                    Case CType(4, Xceed.Chart.Utilities.ValueFormat)
                        cmbdataformat.SelectedIndex = 3
                    Case CType(5, Xceed.Chart.Utilities.ValueFormat)
                        cmbdataformat.SelectedIndex = 4
                    Case CType(0, Xceed.Chart.Utilities.ValueFormat)
                        ' Value 0 likewise covers Currency2 and a custom number format. A custom
                        ' string equal to CURRENCY_FORMAT selects index 2, and anything else
                        ' selects Custom with the string shown.
                        If selected_axis.ValueFormatting.CustomFormat = CURRENCY_FORMAT Then cmbdataformat.SelectedIndex = 2 Else cmbdataformat.SelectedIndex = 5 : txtcustformat.Text = selected_axis.ValueFormatting.CustomFormat
                    Case Else
                        cmbdataformat.SelectedIndex = 0
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the chosen item's code into a format value and applies it to selected_axis. It is
    ''' ignored while TabLoading is set, so filling the tab does not change the axis.
    ''' </summary>
    Private Sub cmbdataformat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbdataformat.SelectedIndexChanged
        Try
            Dim enab_cust As Boolean = False
            If cmbdataformat.SelectedItem Is Nothing Then Exit Sub
            If TabLoading Then Exit Sub
            Dim fmt As Xceed.Chart.Utilities.ValueFormat
            Dim itm As twovals = cmbdataformat.SelectedItem
            ' The s2 codes match those added in LoadDataFormat. Only s, cd, c2 and cn set
            ' chart.AxisCustomFormat, and the custom values 1 and 0 need it.
            Select Case itm.s2
                Case "s"
                    fmt = CType(1, Xceed.Chart.Utilities.ValueFormat)
                    chart.AxisCustomFormat = opt.date_format.value
                Case "l"
                    fmt = CType(7, Xceed.Chart.Utilities.ValueFormat)
                Case "ts"
                    fmt = CType(9, Xceed.Chart.Utilities.ValueFormat)
                Case "t"
                    fmt = CType(8, Xceed.Chart.Utilities.ValueFormat)
                Case "cd"
                    fmt = CType(1, Xceed.Chart.Utilities.ValueFormat)
                    txtcustformat.Text = opt.date_format.value
                    enab_cust = True
                    chart.AxisCustomFormat = txtcustformat.Text
                Case "sc"
                    fmt = CType(4, Xceed.Chart.Utilities.ValueFormat)
                Case "p"
                    fmt = CType(5, Xceed.Chart.Utilities.ValueFormat)
                Case "c"
                    fmt = CType(3, Xceed.Chart.Utilities.ValueFormat)
                Case "c2"
                    fmt = CType(0, Xceed.Chart.Utilities.ValueFormat)
                    chart.AxisCustomFormat = CURRENCY_FORMAT
                Case "cn"
                    fmt = CType(0, Xceed.Chart.Utilities.ValueFormat)
                    ' Choosing numeric Custom always starts from this pattern; the user can then
                    ' change it in the text box.
                    txtcustformat.Text = "###,###,###.00"
                    chart.AxisCustomFormat = txtcustformat.Text
                    enab_cust = True
                Case Else
                    fmt = CType(2, Xceed.Chart.Utilities.ValueFormat)
            End Select

            selected_axis.ValueFormatting.Format = fmt
            ' The custom string is copied only for the two custom-type values; other formats leave
            ' the axis's CustomFormat as it was.
            If fmt = CType(1, Xceed.Chart.Utilities.ValueFormat) Or fmt = CType(0, Xceed.Chart.Utilities.ValueFormat) Then selected_axis.ValueFormatting.CustomFormat = chart.AxisCustomFormat
            ' The custom text box, its button and its label are enabled only for the cd and cn
            ' choices.
            txtcustformat.Enabled = enab_cust
            btncustformat.Enabled = enab_cust
            Label54.Enabled = enab_cust

            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables every control in the scaling group, then always re-enables the tick
    ''' count, the label frequency button and the first radio button.
    ''' </summary>
    Private Sub setScalingControls(ByVal scaling As Boolean)
        Try
            For Each ctrl As Control In gpbAxesScaling.Controls
                ctrl.Enabled = scaling
            Next
            txtTickCount.Enabled = True
            btnLabelFreq.Enabled = True
            rblab1.Enabled = True
            ' With no axis selected yet, only the enable states are set.
            If selected_axis Is Nothing Then Exit Sub
            ' A scaled X axis and all non-X axes show the tick count for their current scale mode.
            ' Scale modes other than DateTime and Numeric leave the box unchanged.
            If chart.ScalingSelected Or Not Xaxis Then
                rblab1.Text = "Tick count"
                Select Case selected_axis.ScaleMode
                    Case AxisScaleMode.DateTime
                        txtTickCount.Value = selected_axis.DateTimeScale.MaxTickCount.ToString
                    Case AxisScaleMode.Numeric
                        txtTickCount.Value = selected_axis.NumericScale.MaxTickCount.ToString
                End Select
                Exit Sub
            End If
            ' An unscaled X axis shows label frequency instead, taken from the dimension scale's
            ' spacing between labels.
            rblab1.Text = "Label frequency"
            If selected_axis.ScaleMode = AxisScaleMode.Dimension Then txtTickCount.Value = selected_axis.DimensionScale.NumberOfDataPointsBetweenLabels.ToString
        Catch ex As Exception
            err_msg_simple("dbachart > setScalingControls: ", ex.Message, "")
        End Try
    End Sub
End Class
