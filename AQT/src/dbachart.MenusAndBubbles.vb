' Handlers on this chart form react to toolbar, menu, grid and control changes by updating the
' shared chart object, the Xceed chart control xc, or the selected series or axis, and then
' redraw. A plain redraw uses RefreshChart or xc.Refresh, while changes that affect the plotted
' values call do_chart with flag combinations. Several handlers exit early while TabLoading or
' loading_series is set, so filling the controls does not start redraws. The bubble and pie
' handlers cast selected_series.Series to a specific series type; if the series is of another
' type, the cast throws and the handler's Catch absorbs the exception.
Option Strict Off
Option Explicit On

Imports Xceed.Chart.Utilities
Imports Xceed.Chart
Imports Xceed.Grid
Imports Xceed.Editors
Imports Xceed.Chart.GraphicsCore
Imports Xceed.Chart.Core
Imports Syncfusion.Drawing
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Diagram
Partial Friend Class dbachart
	Inherits System.Windows.Forms.Form

	'local parameters

    Private Sub rbChartTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbChartTop.CheckedChanged
        Try
            If TabLoading Then Exit Sub
            ' An empty count box is given 20 before the box is enabled, so it never becomes
            ' editable while blank.
            If txtDataNum.Text = "" Then txtDataNum.Text = 20
            If rbChartTop.Checked = True Then
                If chart IsNot Nothing Then
                    ' Switches the chart from plotting all rows to plotting only the highest ones
                    ' before rebuilding.
                    chart.ChartAll = False
                    chart.ChartHighest = True
                    txtDataNum.Enabled = True
                    do_chart(False, True, True, False, False)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtother_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtother.TextChanged
        ' Stores the text on every keystroke without redrawing and without checking TabLoading.
        chart.ExcludeOtherString = txtother.Text
    End Sub
    Private Sub btnvalgo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnvalgo.Click
        Try
            If chart IsNot Nothing Then
                do_chart(False, False, True, False, False)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens a saved layout for viewing only: the database link is cleared and readOnlyChart is set
    ''' before menlocked, the ChartLock button and setControls are updated, so all three show the
    ''' locked state. HaveLoadedCols is reset only after load_cols_from_AQTChart has run.
    ''' </summary>
    Public Sub open_chart_for_viewing(ByVal fname As String)
        Try
            chart.LoadLayoutFile(xc, fname, True, True, False)
            chart.db = Nothing
            xc.Visible = True
            RefreshChart()
            readOnlyChart = True
            menlocked.Checked = readOnlyChart
            butt_setchecked(ts, "ChartLock", readOnlyChart)
            setControls()
            load_cols_from_AQTChart()
            HaveLoadedCols = False
            xc.Visible = True
        Catch ex As Exception

        End Try
    End Sub


    Private Sub xgex_CurrentColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgex.CurrentColumnChanged
        Try
            If xgex.CurrentColumn.Index = 1 Then
                If TypeOf (xgex.CurrentCell.CellEditorManager.TemplateControl) Is WinComboBox Then
                    ' The handler is attached only when the cursor enters column 1 and that cell
                    ' edits through a combo box; CellEditorManager_ActivatingControl detaches it
                    ' again the first time it runs.
                    AddHandler xgex.CurrentCell.CellEditorManager.ActivatingControl, AddressOf CellEditorManager_ActivatingControl
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CellEditorManager_ActivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Try
            If TypeOf (e.Control) Is WinComboBox Then
                CType(e.Control, WinComboBox).OpenDropDown()
            End If

            ' Important: removes the handler, otherwise, dropdown won't left open.
            RemoveHandler e.Cell.CellEditorManager.ActivatingControl, _
               AddressOf CellEditorManager_ActivatingControl
        Catch ex As Exception
            err_msg_simple("dbachart > CellEditorManager_ActivatingControl: ", ex.Message, "")
        End Try
    End Sub
    Private Sub load_cmbdbs()
        Try
            cmbdbs.Items.Clear()
            ' The AQTDatabase objects themselves are added, not their names, so
            ' cmbdbs_SelectedIndexChanged can cast the selection back to a database.
            For Each d As AQTDatabase In Databases.Databases
                cmbdbs.Items.Add(d)
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbdbs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbdbs.SelectedIndexChanged
        Try
            If TabLoading Then Exit Sub
            If cmbdbs.SelectedItem Is Nothing Then Exit Sub
            ' The combo can hold AQTDatabase objects or plain strings; a string clears db and
            ' keeps only the name in dbname.
            If TypeOf (cmbdbs.SelectedItem) Is AQTDatabase Then
                chart.db = CType(cmbdbs.SelectedItem, AQTDatabase)
            Else
                chart.db = Nothing
                chart.dbname = CStr(cmbdbs.SelectedItem)
            End If
        Catch ex As Exception

        End Try
    End Sub
	Private Sub hsbRotatePie_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hsbRotatePie.Scroll
        Try
            If selected_series Is Nothing Then Exit Sub
            If selected_series.Series Is Nothing Then Exit Sub
            ' BeginAngle takes the scrollbar value unchanged, so the scrollbar's range sets the
            ' range of start angles.
            Dim ps As PieSeries = CType(selected_series.Series, PieSeries)
            If ps IsNot Nothing Then
                ps.BeginAngle = hsbRotatePie.Value
                RefreshChart()
            End If
        Catch ex As Exception

        End Try
	End Sub

	Private Sub chklabauto_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chklabauto.CheckedChanged
		' The order matters here: the flag is set first, then applied to xc by do_auto_label, and
		' only then is the list header reloaded.
		chart.autolabel = chklabauto.Checked
		chart.do_auto_label(xc)
		Load_Listheader(True)
	End Sub

	Private Sub ts_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "save"
                    SaveChart()
                Case "print"
                    PrintChart()
                Case "chart3d"
                    ' In 64-bit mode the 3D toggle only shows a message and leaves the chart
                    ' unchanged.
                    If is_64bit_mode() Then
                        MsgBox("3D Charts are not available in 64-bit AQT", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ' The new 3D state is the opposite of the one read back from xc, so each click
                    ' toggles it.
                    Chart3d(Not chart.Chart3d(xc))
                Case "charthor"
                    ' The state is read only from the first chart's predefined style: a horizontal
                    ' bar chart is switched back, and any other style is made horizontal.
                    If xc.Charts.Item(0).PredefinedChartStyle = PredefinedChartStyle.PredefinedHorizontalBar Then
                        ChartHorizontal(False)
                    Else
                        ChartHorizontal(True) 'must be before chart changed
                    End If
                Case "ChartRefresh"
                    ChartRefresh()
                Case "ChartLock"
                    ' Each click inverts readOnlyChart through ChartLocked.
                    ChartLocked(Not readOnlyChart)
            End Select
        Catch ex As Exception

        End Try
    End Sub
    Private Sub menhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menhelp.Click
        show_help(1401)
    End Sub
    Private Sub chkcumm_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkcumm.CheckedChanged
        ' The cumulative setting changes the plotted values, so the chart is rebuilt with do_chart
        ' instead of only being refreshed.
        chart.Cummulative = chkcumm.Checked
        do_chart(False, True, False, False, False)
    End Sub


    Private Sub mendbs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendbs.Click
        Try
            Dim dc As DB_list_type = Nothing
            ' Passes a freshly cleared dc to database_connect.
            dbamdi.database_connect(dc, False, False)
        Catch ex As Exception
            err_msg_simple("dbachart > menconn_Click: ", ex.Message, "")
        End Try
	End Sub

    Public Sub Hide_Design_Panel()
        Try
            menpanel.Checked = False
            ' Collapsing Panel1 hides the design panel, and the menu tick is cleared so it
            ' matches.
            sc.Panel1Collapsed = True
        Catch ex As Exception

        End Try
	End Sub

	Private Sub mendata_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendata.Click
        Try
            ' Prepares the shared dbadetail form: it clears f, fills xgDetail with the chart's
            ' values, shows the grid, hides ec and passes in the connection and button id before
            ' showing it modally.
            dbadetail.f = Nothing
            Dim c As AQTChart = CType(xc.Tag, AQTChart)
            chart.DisplayValues(xc, dbadetail.xgDetail)
            dbadetail.ToolStripStatusLabel1.Text = ""
            dbadetail.Text = "Data Values"
            dbadetail.xgDetail.Visible = True
            dbadetail.ec.Visible = False
            dbadetail.db = Me.db
            dbadetail.button_id = button_id
            ' dbg is copied only when a connection exists; if not, dbadetail keeps whatever value
            ' it had before.
            If Not db Is Nothing Then
                dbadetail.dbg = db.db_group
            End If
            dbadetail.ShowDialog()
        Catch ex As Exception

        End Try
	End Sub

	Private Sub btnedsql_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnedsql.Click
		' The text travels through the shared txtdetail variable. It is written back only when the
		' chart isn't read-only, so a locked chart can show its SQL but any edits are discarded.
		txtdetail = txtsource.Text
		dbatxtdetail.ShowDialog()
		If readOnlyChart Then Exit Sub
		txtsource.Text = txtdetail
	End Sub

	Private Sub chklogarithmic_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chklogarithmic.CheckedChanged
        Try
            ' Skipped while the tab is loading, so setting the checkbox from the axis state does
            ' not change the axis again.
            If TabLoading Then Exit Sub
            If chklogarithmic.Checked Then
                selected_axis.ScaleMode = Xceed.Chart.Core.AxisScaleMode.Logarithmic
            Else
                selected_axis.ScaleMode = Xceed.Chart.Core.AxisScaleMode.Linear
            End If
            RefreshChart()
        Catch ex As Exception

        End Try

	End Sub

	Private Sub btncustformat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btncustformat.Click
        Try
            ' The format string is applied exactly as typed, with no checks.
            Me.selected_axis.ValueFormatting.CustomFormat = txtcustformat.Text
            RefreshChart()
        Catch ex As Exception

        End Try
	End Sub

	Private Sub chkscumm_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkscumm.CheckedChanged
        Try
            ' loading_series stops the checkbox from writing back into the series while a series
            ' is being loaded into the controls.
            If loading_series = False And selected_series IsNot Nothing Then
                selected_series.cummulative = chkscumm.Checked
                do_chart(False, True, False, False, False)
            End If
        Catch ex As Exception

        End Try
    End Sub
	''' <summary>
	''' Chooses the axis format from the series' data column: currency when DataColumnIsCurrency
	''' returns True, otherwise a plain number.
	''' </summary>
	Private Sub SetDefaultDataFormat(ByVal s As AQTChartSeries, ByVal ax As Axis)
        Try
            If s.DataColumnIsCurrency() Then
                ax.ValueFormatting.Format = ValueFormat.Currency
            Else
                ax.ValueFormatting.Format = ValueFormat.Number
            End If
        Catch ex As Exception

        End Try
    End Sub

	Private Sub cmbbub_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbbub.SelectedIndexChanged
        Try
            Dim bs As BubbleSeries = CType(selected_series.Series, BubbleSeries)
            ' With Option Strict Off the list index is assigned straight to BubbleStyle, so the
            ' order of the combo items must match the order of the style values.
            bs.BubbleStyle = cmbbub.SelectedIndex
            RefreshChart()
        Catch ex As Exception

        End Try
	End Sub

	Private Sub hsbubmin_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hsbubmin.Scroll
        Try
            Dim bs As BubbleSeries = CType(selected_series.Series, BubbleSeries)
            If bs IsNot Nothing Then
                ' The scrollbar works in tenths, so a value of 25 gives a MinSize of 2.5.
                bs.MinSize = CSng(hsbubmin.Value / 10)
            End If
            RefreshChart()
        Catch ex As Exception

        End Try
	End Sub

	Private Sub hsmaxsize_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles hsbubmax.Scroll
        Try
            Dim bs As BubbleSeries = CType(selected_series.Series, BubbleSeries)
            If bs IsNot Nothing Then
                ' Uses the same tenths scale as the minimum, so a value of 80 gives a MaxSize of
                ' 8.0.
                bs.MaxSize = CSng(hsbubmax.Value / 10)
            End If
            RefreshChart()
        Catch ex As Exception

        End Try
	End Sub

	Private Sub cmbbubsizze_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbbubsizze.SelectedIndexChanged
        Try
            ' Bubble sizes come from the chosen column, so the chart is rebuilt with do_chart
            ' instead of only being refreshed.
            selected_series.bubble_sizecol = CStr(cmbbubsizze.SelectedItem)
            do_chart(False, False, True, False, False)
        Catch ex As Exception

        End Try
	End Sub

    Private Sub btnbubcolor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnbubcolor.Click
        Try
            If selected_series Is Nothing Then Exit Sub
            Dim bs As BubbleSeries = CType(selected_series.Series, BubbleSeries)
            If bs IsNot Nothing Then
                ' The chart is redrawn only when ShowEditor returns True.
                If bs.BubbleFillEffect.ShowEditor() Then
                    RefreshChart()
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnbubbord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnbubbord.Click
        Try
            If selected_series Is Nothing Then Exit Sub
            Dim bs As BubbleSeries = CType(selected_series.Series, BubbleSeries)
            If bs IsNot Nothing Then
                ' The border editor works like the fill editor: the chart is redrawn only when it
                ' returns True.
                If bs.BubbleBorder.ShowEditor() Then
                    RefreshChart()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
	Private Sub xc_MouseDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xc.MouseDown
        Try
            ' Hit-tests the click point. Clicks on an axis do nothing; a click on a pie slice
            ' toggles that slice's detachment when chkpiedet is checked.
            Dim hitResult As HitTestResult = xc.HitTest(e.X, e.Y)

            If hitResult.ChartElement = ChartElement.Axis Then
            ElseIf hitResult.ChartElement = ChartElement.DataPoint Then
                Dim samplenum As Integer = hitResult.DataPointIndex
                Dim s As Series = hitResult.Series
                Dim pointValue As Object = s.Values(samplenum)
                Dim ch As Xceed.Chart.Core.Chart = hitResult.Chart
                If TypeOf (s) Is PieSeries And chkpiedet.Checked = True Then
                    Dim ps As PieSeries = CType(hitResult.Series, PieSeries)
                    ' The detachment series is created on first use with one zero per pie value,
                    ' so its indexes match DataPointIndex.
                    If ps.Detachments.Count = 0 Then
                        'set the pie detachments
                        Dim dt As DataSeries = New DataSeries(DataSeriesType.Numbers, "detach", DataSeriesMask.Detach)
                        For Each v As Object In CType(s, PieSeries).Values
                            dt.Add(0)
                        Next
                        ps.Detachments = dt
                    End If
                    ' Toggles the slice: a slice at 0 moves out by the number in txtpiedet, and
                    ' any other value goes back to 0. For example, "15" gives 15, while
                    ' non-numeric text gives 0 through Val, so the slice stays in place.
                    If ps.Detachments.Item(samplenum) = 0 Then
                        ps.Detachments.Item(samplenum) = Val(txtpiedet.Text)
                    Else
                        ps.Detachments.Item(samplenum) = 0
                    End If
                    xc.Refresh()
                End If
            End If
        Catch ex As Exception

        End Try
	End Sub
    Private Sub Pie_Clear_Detachments(ByVal s As Series)
        Try
            If TypeOf (s) Is PieSeries Then
                Dim ps As PieSeries = CType(s, PieSeries)
                ' Sets every detachment back to zero without replacing the series; when there are
                ' no detachments the loop does not run.
                For si As Integer = 0 To ps.Detachments.Count - 1
                    ps.Detachments.Item(si) = 0
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
	Private Sub btnpiedet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnpiedet.Click
        Try
            ' If no series is selected, the call throws and the Catch absorbs it.
            Pie_Clear_Detachments(selected_series.Series)
            xc.Refresh()
        Catch ex As Exception

        End Try
	End Sub

	Private Sub meneditinfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meneditinfo.Click
        Try
            'edit the title
            Dim fname As String = opt.querydir.value
            fname = get_open_file_name(SaveFileName, "Chart Files (*.xcf)|*.xcf", 1, "Open Chart", Nothing, "")
            ' An empty name means no file was chosen, so nothing is opened.
            If fname = "" Then Exit Sub
            ' Load and save errors here are reported, and the file is left as it was on any
            ' failure.
            Try
                'read the file
                Using chartmod As New ChartControl 'buffer chart
                ' Reads the file into a temporary ChartControl that the Using block disposes, so
                ' the chart shown on the form is never touched.
                chartmod.State.LoadFromFile(fname)

                ' The info text is taken from the last label in the file; if the file has no
                ' labels, nothing is shown or saved.
                Dim cnt As Short = chartmod.Labels.Count
                If cnt > 0 Then
                    Dim txt As String = chartmod.Labels.Item(cnt - 1).Text
                    txtdetail = txt
                    ' flag1 is cleared before the dialog opens, so the file is saved only when the
                    ' dialog sets it to True and the text really changed.
                    flag1 = False
                    dbatxtdetail.Text = "Chart Info for " & fname
                    dbatxtdetail.ShowDialog()
                    ' Restores the dialog's caption for other callers, which reuse the same form.
                    dbatxtdetail.Text = "Detail"
                    If flag1 = True And txtdetail <> txt Then
                        chartmod.Labels.Item(cnt - 1).Text = txtdetail
                        chartmod.State.SaveToFile(fname)
                    End If
                End If
                End Using
            Catch ex1 As Exception
                err_msg_simple("dbachart > meneditinfo_Click: ", ex1.Message, "")
            End Try

        Catch ex As Exception

        End Try
	End Sub
    Private Function AfterControl(ByVal ctl As Control) As Integer
        ' Gives the y position 5 pixels below a control; for example, Top 100 and Height 21 give
        ' 126.
        Return ctl.Top + ctl.Height + 5
    End Function
End Class
