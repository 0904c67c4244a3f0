' Event handlers and setup routines for the chart form's style and legend settings, plus the calls
' that bind the form to a query. Most handlers follow one pattern: return early while TabLoading
' is set or no series is selected, convert the selected series to the expected library type,
' change one property, then call RefreshChart. Label handlers work on selected_seriesL, while the
' bar, line, point and pie handlers work on selected_series. setvars must run before setcols,
' because setvars creates the AQTChart object that setcols, setControls and the refresh paths
' read. Errors are either reported through err_msg_simple or dropped by empty Catch blocks.
Imports System.Data.SqlClient
Imports Xceed.Chart.Core
Imports Xceed.Chart.GraphicsCore
Imports Xceed.Chart.Standard
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.IO
Imports Xceed.Chart
Imports Xceed.Editors
Imports aqtdbinterface

Partial Friend Class dbachart
    Inherits System.Windows.Forms.Form

#Region "chart properties"

    ''' <summary>
    ''' The combo lists bottom, center and top, which map to VertAlign values 1, 0 and 2 and to
    ''' PieLabelMode values 2, 1 and 0. With no selection (index -1), v keeps its default of 0, the
    ''' same value that center gives.
    ''' </summary>
    Private Sub cmbAlignment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlignment.SelectedIndexChanged
        'pie labels position
        Dim v As VertAlign
        Try
            ' TabLoading is set while the controls are being filled from the chart, so this guard
            ' keeps that filling from writing back into the series.
            If TabLoading Then Exit Sub
            Select Case cmbAlignment.SelectedIndex
                Case 0 'bottom
                    v = CType(1, VertAlign)
                Case 1 'Center
                    v = CType(0, VertAlign)
                Case 2 'Top
                    v = CType(2, VertAlign)
            End Select
            ' Alignment belongs to the label settings, so it reads selected_seriesL rather than
            ' selected_series.
            If Not selected_seriesL Is Nothing Then
                If Not selected_seriesL.Series Is Nothing Then
                    Select Case selected_seriesL.SeriesType
                        Case "pie"
                            'pie
                            Dim p As PieSeries = selected_seriesL.Series
                            Select Case cmbAlignment.SelectedIndex
                                Case 0 'bottom
                                    p.LabelMode = CType(2, PieLabelMode)
                                Case 1 'Center
                                    p.LabelMode = CType(1, PieLabelMode)
                                Case 2 'Top
                                    p.LabelMode = CType(0, PieLabelMode)
                            End Select
                        ' Every series type except pie gets the VertAlign chosen above. Pie series
                        ' use LabelMode instead.
                        Case Else
                            selected_seriesL.Series.DataLabels.VertAlign = v
                    End Select
                    RefreshChart()
                End If
            End If

        Catch x As Exception
            err_msg_simple("dbachart > selectedindexchanged: ", x.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' BarStyle is assigned straight from SelectedIndex, so the combo's item order must match the
    ''' library's BarStyle enumeration. If the selected series is not a BarSeries, the conversion
    ''' fails and the empty Catch silently drops the change.
    ''' </summary>
    Private Sub cmbBarStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBarStyle.SelectedIndexChanged
        'bar style. 
        Dim s As BarSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then s.BarStyle = cmbBarStyle.SelectedIndex
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ShowEditor opens the library's fill editor. The chart is redrawn whether or not the user
    ''' confirms, unlike the marker and border buttons, which redraw only when the editor returns
    ''' True.
    ''' </summary>
    Private Sub btnBarFill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBarFill.Click
        'bar fill
        Dim s As BarSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then s.BarFillEffect.ShowEditor()
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnBarBorder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBarBorder.Click
        'bar border
        Dim s As BarSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then s.BarBorder.ShowEditor()
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub hsbBarWidth_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbBarWidth.Scroll
        'bar width
        Dim s As BarSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            ' The scrollbar value is used directly as the bar width percentage.
            If Not s Is Nothing Then s.WidthPercent = hsbBarWidth.Value
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each index sets the matching LineSeriesStyle value together with a depth preset: index 0
    ''' gives depth 0, index 1 gives 50, and indexes 2 and 3 give 10. There is no null check on s
    ''' here, so a missing series throws, and the empty Catch swallows it.
    ''' </summary>
    Private Sub cmbLineStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLineStyle.SelectedIndexChanged
        'depth type
        Dim s As LineSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            Select Case cmbLineStyle.SelectedIndex
                Case 0
                    s.LineStyle = CType(0, LineSeriesStyle)
                    s.DepthPercent = 0
                Case 1
                    s.LineStyle = CType(1, LineSeriesStyle)
                    s.DepthPercent = 50
                Case 2
                    s.LineStyle = CType(2, LineSeriesStyle)
                    s.DepthPercent = 10
                Case 3
                    s.LineStyle = CType(3, LineSeriesStyle)
                    s.DepthPercent = 10
            End Select
            ' The updated series is passed to SetLineControls before the redraw, so the other line
            ' controls are refreshed from its new style and depth.
            SetLineControls(s)

            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnLineFill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLineFill.Click
        'line fill
        Dim s As LineSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then s.LineFillEffect.ShowEditor()
            RefreshChart()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub hsbLineDepth_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbLineDepth.Scroll
        'line depth
        Dim s As LineSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then
                ' The scrollbar path never sets a depth below 1: a value of 0 is stored as
                ' DepthPercent 1. Only line style 0 above sets a depth of 0.
                If hsbLineDepth.Value < 1 Then
                    s.DepthPercent = 1
                Else
                    s.DepthPercent = hsbLineDepth.Value
                End If
            End If

            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The handler name does not match its control, which is btnPointcolor. The redraw happens only
    ''' when the marker fill editor returns True.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPointcolor.Click
        'point color
        Dim s As LineSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then
                If s.Markers.FillEffect.ShowEditor() Then RefreshChart()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPointBorder.Click
        ' point border
        Dim s As LineSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then
                If s.Markers.Border.ShowEditor() Then RefreshChart()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub hsbPointStyle_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbPointStyle.Scroll
        'point size
        Dim s As LineSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then
                ' Marker size is the scrollbar value divided by 20; for example, 100 gives 5.0.
                ' Height and width get the same value, so markers keep equal sides.
                s.Markers.Height = hsbPointStyle.Value / 20.0F
                s.Markers.Width = hsbPointStyle.Value / 20.0F
            End If
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbPointStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPointStyle.SelectedIndexChanged
        'point style
        Dim s As LineSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then
                ' Markers.Style comes straight from the combo index, so the combo's item order
                ' must match the library's marker style enumeration.
                s.Markers.Style = cmbPointStyle.SelectedIndex
            End If
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When no series is selected the handler exits first, so the four point controls below keep
    ''' their current enabled state.
    ''' </summary>
    Private Sub chkShowPoints_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowPoints.CheckedChanged
        'show points
        Dim s As LineSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then
                s.Markers.Visible = chkShowPoints.Checked
            End If
            ' The marker border, color, size and style controls matter only while markers are
            ' visible, so they follow the checkbox.
            btnPointBorder.Enabled = chkShowPoints.Checked
            btnPointcolor.Enabled = chkShowPoints.Checked
            hsbPointStyle.Enabled = chkShowPoints.Checked
            cmbPointStyle.Enabled = chkShowPoints.Checked
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub hsbDepth_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbDepth.Scroll
        'depth
        Dim s As BarSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            ' Bar depth comes from hsbDepth without the minimum-of-1 clamp used for line depth.
            If Not s Is Nothing Then s.DepthPercent = hsbDepth.Value
            RefreshChart()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The series border is edited as a LineSeries border, so on other series types the conversion
    ''' fails and nothing happens.
    ''' </summary>
    Private Sub btnBorder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorder.Click
        ' series border
        Dim s As LineSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            s = selected_series.Series
            If Not s Is Nothing Then
                If s.LineBorder.ShowEditor() Then RefreshChart()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the point checkbox, this handler updates the label controls' enabled state even when
    ''' no label series is selected.
    ''' </summary>
    Private Sub chkShowLabel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowLabel.CheckedChanged
        'show labels

        Try
            If TabLoading Then
                Exit Sub
            End If
            Dim dosets As Boolean = True
            If Not selected_seriesL Is Nothing Then
                Dim s As Series = selected_seriesL.Series
                If Not s Is Nothing Then
                    If chkShowLabel.Checked Then
                        s.DataLabels.Mode = DataLabelsMode.Default
                        ' Turning labels back on also reapplies the format currently chosen in the
                        ' two label combos. That call redraws once, and the RefreshChart below
                        ' redraws again.
                        cmbLabelDisplay_SelectedIndexChanged(Nothing, Nothing)
                    Else
                        s.DataLabels.Mode = DataLabelsMode.None
                    End If
                    RefreshChart()
                End If
            End If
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

        Catch ex As Exception
            err_msg_simple("dbachart > chkShowLabel_CheckedChanged: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Both the series and its Series property are checked before the conversion, and PieStyle is
    ''' taken from the combo index, so item order must match the enumeration.
    ''' </summary>
    Private Sub cmbPieStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPieStyle.SelectedIndexChanged
        'pie style
        Dim p As PieSeries
        Try

            If selected_series Is Nothing Then Exit Sub
            If selected_series.Series Is Nothing Then Exit Sub
            p = selected_series.Series
            If Not p Is Nothing Then
                p.PieStyle = cmbPieStyle.SelectedIndex
                RefreshChart()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the pie fill editor and redraws, even if the editor was cancelled.
    ''' </summary>
    Private Sub btnPieFill_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' series fill
        Dim p As PieSeries
        Try
            If selected_series Is Nothing Then Exit Sub
            p = selected_series.Series
            If Not p Is Nothing Then
                p.PieFillEffect.ShowEditor()
                RefreshChart()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Both label combos share this handler, so a change in either one rebuilds the whole format
    ''' string from both selections.
    ''' </summary>
    Private Sub cmbLabelDisplay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLabelDisplay2.SelectedIndexChanged, cmbLabelDisplay.SelectedIndexChanged
        'point labels
        Try
            If TabLoading Then Exit Sub
            If Not selected_seriesL Is Nothing Then
                If Not selected_seriesL.Series Is Nothing Then
                    selected_seriesL.Series.DataLabels.Format = LabelFormat(cmbLabelDisplay, cmbLabelDisplay2)
                    RefreshChart()
                End If
            End If
        Catch ex As Exception
            err_msg_simple("dabchart > cmbLabelDisplay_SelectedIndexChanged: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Builds a tag string from the lowercased combo texts. For example, "Value" with the second
    ''' combo at index 0 gives "&lt;value&gt;", and "Value" with "Percent" gives "&lt;value&gt;
    ''' &lt;percent&gt;". Index 0 of the second combo means no second property. Any exception, such
    ''' as a combo with no selected item, returns an empty string.
    ''' </summary>
    Private Function LabelFormat(ByVal cmb1 As Windows.Forms.ComboBox, ByVal cmb2 As Windows.Forms.ComboBox) As String
        'consists of one or two properties of series
        Try
            Dim lbl As String = ""
            If cmb2.SelectedIndex < 1 Then
                lbl = String.Format("<" & cmb1.SelectedItem.ToString.ToLower & ">")
            Else
                lbl = String.Format("<" & cmb1.SelectedItem.ToString.ToLower & "> <" & cmb2.SelectedItem.ToString.ToLower & ">")
            End If
            LabelFormat = lbl
        Catch
            LabelFormat = ""
        End Try
    End Function


    ''' <summary>
    ''' This is the reverse of LabelFormat: it turns a stored format string back into combo
    ''' positions. The first combo holds label, value, percent and size at indexes 0 to 3. The
    ''' second combo has an empty first entry, so the same names sit one place higher. Unknown names
    ''' fall back to index 0.
    ''' </summary>
    Private Sub SetLabelFormatControls(cmb1 As Windows.Forms.ComboBox, cmb2 As Windows.Forms.ComboBox, labelFormat As String)
        'labelformat properties
        Try

        Catch ex As Exception

        End Try
        ' An empty format leaves both combos unchanged.
        If labelFormat = "" Then
            Exit Sub
        End If
        Try

            Dim lbl1 As String = ""
            Dim lbl2 As String = ""
            If labelFormat.Contains(" ") Then
                ' A format such as "<value> <percent>" is split at the space into its two tags,
                ' which then resolve to index 1 in the first combo and index 3 in the second.
                split_two(labelFormat, " ", lbl1, lbl2, True)

            Else
                lbl1 = labelFormat.Trim.ToLower
                lbl2 = ""
            End If
            ' The angle brackets are stripped so that only the bare property name is matched
            ' below.
            lbl1 = lbl1.Replace("<", "")
            lbl1 = lbl1.Replace(">", "")
            lbl2 = lbl2.Replace("<", "")
            lbl2 = lbl2.Replace(">", "")
            Select Case lbl1.ToLower.Trim
                Case "label"
                    cmb1.SelectedIndex = 0
                Case "value"
                    cmb1.SelectedIndex = 1
                Case "percent"
                    cmb1.SelectedIndex = 2
                Case "size"
                    cmb1.SelectedIndex = 3
                Case Else
                    cmb1.SelectedIndex = 0
            End Select
            Select Case lbl2.ToLower.Trim
                Case ""
                    cmb2.SelectedIndex = 0
                Case "label"
                    cmb2.SelectedIndex = 1
                Case "value"
                    cmb2.SelectedIndex = 2
                Case "percent"
                    cmb2.SelectedIndex = 3
                Case "size"
                    cmb2.SelectedIndex = 4
                Case Else
                    cmb2.SelectedIndex = 0

            End Select

        Catch ex As Exception
            err_msg_simple("dbachart > SetLabelFormatControls: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' The legend gets the predefined style for the chosen index. Its resulting margins are then
    ''' copied into hsbHor and hsbVer so the scrollbars match the legend, and the row/column expand
    ''' mode is reapplied from cmbRowsCols.
    ''' </summary>
    Private Sub cmbLegendPlace_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLegendPlace.SelectedIndexChanged
        'legend style
        Try
            If TabLoading Then Exit Sub
            xc.Legends(0).SetPredefinedLegendStyle(cmbLegendPlace.SelectedIndex)
            hsbHor.Value = xc.Legends(0).HorizontalMargin
            hsbVer.Value = xc.Legends(0).VerticalMargin
            xc.Legends(0).Data.ExpandMode = cmbRowsCols.SelectedIndex
            RefreshChart()
        Catch ex As Exception
            err_msg_simple("dbachart > cmbLegendPlace_SelectedIndexChanged: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' The numeric control's value becomes the legend's row count. The handler does nothing while
    ''' the tab is loading.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRow.ValueChanged
        'legend number of rows
        Try
            If TabLoading Then Exit Sub
            xc.Legends(0).Data.RowCount = nudRow.Value
            RefreshChart()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' There is no TabLoading guard here, so the header text is written to the legend even while
    ''' the controls are being filled.
    ''' </summary>
    Private Sub txtHeader_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeader.TextChanged
        'legend header
        Try
            xc.Legends(0).Header.Text = txtHeader.Text
            RefreshChart()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Like the header, the footer is written on every text change, including changes made during
    ''' loading.
    ''' </summary>
    Private Sub txtFooter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFooter.TextChanged
        'legend footer
        Try
            xc.Legends(0).Footer.Text = txtFooter.Text
            RefreshChart()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The scrollbar value is used as the legend backplane's transparency percentage.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbTrans.Scroll
        'legend transparency
        Try
            xc.Legends(0).Backplane.FillEffect.SetTransparencyPercent(hsbTrans.Value)
            RefreshChart()
        Catch

        End Try
    End Sub

    Private Sub hsbHor_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbHor.Scroll
        'legend horizontal
        Try
            xc.Legends(0).HorizontalMargin = hsbHor.Value
            RefreshChart()
        Catch
        End Try
    End Sub

    Private Sub hsbVer_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbVer.Scroll
        'legend vertical
        Try
            xc.Legends(0).VerticalMargin = hsbVer.Value
            RefreshChart()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' This is the first setup call. It records the parent button, picks the save path (the
    ''' explicit chartfile, otherwise one derived by get_chart_filename), creates the chart object
    ''' and stores the query source. When viewonly is set, the caption and header are skipped and
    ''' the form is flagged as opening an existing chart.
    ''' </summary>
    Public Sub setvars(ByVal tname As String, ByVal qname As String, ByVal sql As String, ByVal get_data_from_sql As Boolean, ByVal indb As AQTDatabase, ByVal chart_spec As String, ByVal parent_button As String, Optional ByVal ChartCaption As String = "", Optional ByVal chartfile As String = "", Optional ByVal viewonly As Boolean = False)
        'chart attributes
        Try
            parent_butt_id = parent_button
            If chartfile <> "" Then
                SaveFileName = chartfile
            Else
                SaveFileName = get_chart_filename(qname, tname)
            End If
            ' Each call replaces the previous chart object. setcols and setControls later read its
            ' sql and query columns.
            chart = New AQTChart(xc)
            chart.sql = sql
            chart.get_data_from_sql = get_data_from_sql
            chart.db = indb
            ' The abort control is shown only when data will be fetched by running SQL.
            comabort.Visible = get_data_from_sql
            openexistingchart = viewonly
            If Not viewonly Then
                chart_caption = ChartCaption
                ' Caption fallback order: the passed caption, then a name taken from qname through
                ' file_fname and file_name, then the table name.
                If chart_caption = "" Then
                    If qname <> "" Then
                        chart_caption = file_name(file_fname(qname))
                    Else
                        chart_caption = tname
                    End If
                End If
                chart.AddHeaderFooter(xc, True, chart_caption)
            End If
            chartspec = chart_spec
            ' qinfo is reset by init_query_info_type for the newly bound query.
            init_query_info_type(qinfo)

        Catch ex As Exception
            err_msg_simple("dbachart > setvars: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Runs the query and splits the resulting columns between the two lists. The first
    ''' numgroupbycols columns become label columns, and the rest are added to lstdata already
    ''' checked. For example, 5 columns with numgroupbycols 2 gives 2 label entries and 3 checked
    ''' data entries. Requires setvars to have created the chart first.
    ''' </summary>
    Public Sub setcols(ByVal sql As String, ByVal numgroupbycols As Int16)
        Dim q As aqtcolinfo
        Dim msg As String
        Dim cnt As Int16
        Try
            'set columns and values
            chart.sql = sql
            chart.get_data_from_sql = True
            msg = chart.get_data(xc, Nothing, statmsg, comabort, Nothing, True)
            cnt = 0
            ' settingListBoxes marks that the lists are being filled in code while items are
            ' cleared and added.
            settingListBoxes = True
            lstdata.Items.Clear()
            lstlabels.Items.Clear()
            If Not chart.querycols Is Nothing Then
                For Each q In chart.querycols
                    cnt += 1
                    If cnt <= numgroupbycols Then
                        lstlabels.Items.Add(q.colname)
                    Else
                        lstdata.Items.Add(q.colname, True)
                    End If
                Next
                If lstlabels.Items.Count > 0 Then lstlabels.SelectedIndex = 0
                ' The chart is drawn only when the query returned column information. Otherwise
                ' both lists stay empty.
                do_chart(False, False, True, False, False)
            End If
        Catch x As Exception
            err_msg_simple("dbachart > setcols: ", x.Message, "")
        End Try
        ' This is outside the Try block, so the flag is cleared even when fetching or filling
        ' fails.
        settingListBoxes = False
    End Sub


    ''' <summary>
    ''' With a query name, the path is the query's own directory plus its base name and ".xcf". With
    ''' only a table name, the name is lowercased, spaces and dots become underscores, and the file
    ''' goes in the configured query directory; for example, "dbo.My Table" becomes
    ''' "dbo_my_table.xcf". With neither name, the result is an empty string.
    ''' </summary>
    Private Function get_chart_filename(ByVal queryname As String, ByVal tabname As String) As String
        'get file (actually full path) of chartfile
        Dim xdir As String
        Dim xfile As String
        Dim startchar As Int16
        Try
            xdir = opt.querydir.value
            xfile = ""
            startchar = 0
            get_chart_filename = ""
            If queryname <> "" Then
                xdir = file_dir(queryname)
                ' Since startchar is 0, Mid starts at position 1 and keeps the whole name.
                xfile = Mid(file_name(file_fname(queryname)), startchar + 1) & ".xcf"
            ElseIf tabname <> "" Then
                xfile = LCase(Replace(tabname, " ", "_"))
                xfile = Replace(xfile, ".", "_") & ".xcf"
            Else
                ' The function exits here, so it returns the empty string set above.
                xfile = "chart.xcf"
                Exit Function
            End If
            ' The directory goes through remove_last_char with a backslash before exactly one
            ' backslash is added between directory and file.
            xdir = remove_last_char(xdir, "\")
            get_chart_filename = xdir & "\" & xfile
        Catch ex As Exception
            err_msg_simple("dabchart > get_chart_filename: ", ex.Message, "")
            get_chart_filename = ""
        End Try
    End Function

    Private Sub SaveChartAsImageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveChartAsImageToolStripMenuItem.Click
        'save chart as image
        Try
            ' Opens the chart library's own image export dialog.
            xc.ImageExport.ShowDialog()
        Catch
        End Try
    End Sub

    Private Sub OpenChartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menopenchart.Click
        'open saved chart specification
        'set controls according to chart type
        Try
            ' The caption is set after open_chart so it reflects the chart that was just loaded.
            open_chart(False)
            set_caption()
        Catch x As Exception
            err_msg_simple("dbachart > OpenChartToolStripMenuItem_Click: ", x.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Editing controls are disabled whenever readOnlyChart is set. The refresh menu item and the
    ''' ChartRefresh toolbar button also need a data source: a non-empty SQL string or an xg object.
    ''' </summary>
    Private Sub setControls()
        'enable controls based on whether reading a query result
        Dim active As Boolean
        Try
            active = chart.sql <> "" Or xg IsNot Nothing
            gbyData.Enabled = Not readOnlyChart
            gbyLabel.Enabled = Not readOnlyChart
            comchart.Enabled = Not readOnlyChart
            menref.Enabled = Not readOnlyChart And active
            lstcharttype.Enabled = Not readOnlyChart
            cmbseriestype.Enabled = Not readOnlyChart
            lststacked.Enabled = Not readOnlyChart
            txtsource.Enabled = Not readOnlyChart
            cmbdbs.Enabled = Not readOnlyChart
            gpbData.Enabled = Not readOnlyChart
            gpbExc.Enabled = Not readOnlyChart
            ' Toolbar items are looked up by name and checked for Nothing, so a toolbar without
            ' these items is simply skipped.
            If ts.Items.Item("charttype") IsNot Nothing Then
                ts.Items.Item("charttype").Enabled = Not readOnlyChart
            End If
            'refresh
            If ts.Items.Item("ChartRefresh") IsNot Nothing Then
                ts.Items.Item("ChartRefresh").Enabled = Not readOnlyChart And active
            End If


        Catch
        End Try

    End Sub

    ''' <summary>
    ''' After the legend is switched on or off, SetLegendControls receives the new state and the
    ''' current chart type to set the legend controls' availability.
    ''' </summary>
    Private Sub chkShowLegend_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowLegend.CheckedChanged
        'show legend

        Try
            If TabLoading Then Exit Sub
            If chkShowLegend.Checked Then
                xc.Legends(0).Mode = LegendMode.Default
            Else
                xc.Legends(0).Mode = LegendMode.None
            End If
            SetLegendControls(chkShowLegend.Checked, GetChartType())
            RefreshChart()
        Catch
        End Try

    End Sub

#End Region

End Class
