' Edits chart appearance and data settings from the form's controls: axis titles and title
' offsets, wall visibility and borders, header and footer labels, tick spacing, lighting, the rows
' charted, and an exclusion filter grid. Most handlers copy a control's value onto a chart object
' held in form-level state (selected_axis, selected_wall, selected_label, selected_series) and
' then call RefreshChart, which redraws xc behind the redrawing_chart guard. Handlers that test
' TabLoading do nothing while the controls are being filled, so loading values does not write back
' into the chart. The exclusion grid is built by setup_grid, edited by the add and delete buttons,
' and copied into chart.ExcludeVals only by btnxsave before the chart is rebuilt with do_chart.
' Most handlers swallow exceptions, so a failed step leaves earlier assignments in place.
Imports Xceed.Chart
Imports Xceed.Chart.Core
Imports Xceed.Chart.Standard
Imports Xceed.Chart.Utilities
Imports Xceed.Chart.GraphicsCore
Imports Xceed.Editors
Imports Xceed.Grid

Partial Friend Class dbachart
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' Every selected axis takes the new title, but only the X axis also copies it into
    ''' chart.LabelColumnTitle. An exception here, for example with no axis selected, ends the
    ''' handler before the redraw.
    ''' </summary>
    Private Sub txtaxistit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtaxistit.TextChanged
        Try
            If Xaxis Then chart.LabelColumnTitle = txtaxistit.Text
            selected_axis.Title = txtaxistit.Text
            RefreshChart()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub menprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menprint.Click
        PrintChart()
    End Sub
    Private Sub PrintChart()
        xc.PrintManager.ShowDialog()

    End Sub

    ''' <summary>
    ''' The scrollbar value becomes the title offset on one component, and the other component is
    ''' kept. A top axis moves on Y. A left axis moves on negated X, so value 10 gives (-10, Y).
    ''' Right and bottom axes move on positive X.
    ''' </summary>
    Private Sub hsbtitlepos_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbtitlepos.Scroll
        Try
            Select Case selected_axis.PredefinedPosition
                Case AxisPredefinedPosition.Top
                    selected_axis.TitleText.Offset = New Point(CInt(selected_axis.TitleText.Offset.X), hsbtitlepos.Value)
                Case AxisPredefinedPosition.Left
                    selected_axis.TitleText.Offset = New Point(hsbtitlepos.Value * -1, CInt(selected_axis.TitleText.Offset.Y))
                Case AxisPredefinedPosition.Right
                    selected_axis.TitleText.Offset = New Point(hsbtitlepos.Value, CInt(selected_axis.TitleText.Offset.Y))
                Case AxisPredefinedPosition.Bottom
                    selected_axis.TitleText.Offset = New Point(hsbtitlepos.Value, CInt(selected_axis.TitleText.Offset.Y))
            End Select
            RefreshChart()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub sc_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles sc.SplitterMoved

    End Sub

    ''' <summary>
    ''' Index 0 means no wall: selected_wall is cleared and the visibility box is disabled. Indexes
    ''' 1 to 5 map to Floor, SideLeft, SideRight, Back and BackLeft of the first chart. Any other
    ''' index leaves the previous wall selected. Setting chkwallvis.Checked fires
    ''' chkwallvis_CheckedChanged, which writes the same value back to the wall and redraws.
    ''' </summary>
    Private Sub lstback_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstback.SelectedIndexChanged
        chkwallvis.Enabled = True
        Select Case lstback.SelectedIndex
            Case 0
                selected_wall = Nothing
                chkwallvis.Enabled = False
            Case 1 : selected_wall = xc.Charts(0).Wall(ChartWallType.Floor)
            Case 2 : selected_wall = xc.Charts(0).Wall(ChartWallType.SideLeft)
            Case 3 : selected_wall = xc.Charts(0).Wall(ChartWallType.SideRight)
            Case 4 : selected_wall = xc.Charts(0).Wall(ChartWallType.Back)
            Case 5 : selected_wall = xc.Charts(0).Wall(ChartWallType.BackLeft)
        End Select

        If selected_wall IsNot Nothing Then chkwallvis.Checked = selected_wall.Visible
        btnwallbord.Enabled = selected_wall IsNot Nothing
    End Sub

    Private Sub chkwallvis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkwallvis.CheckedChanged
        If selected_wall IsNot Nothing Then
            selected_wall.Visible = chkwallvis.Checked
            RefreshChart()
        End If
    End Sub

    Private Sub btnwallbord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnwallbord.Click
        Try
            ' The chart is redrawn even when no wall is selected and no editor was shown.
            If selected_wall IsNot Nothing Then selected_wall.Border.ShowEditor()
            RefreshChart()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Puts the axis's numeric, date-time and logarithmic scales back on automatic limits. It also
    ''' zeroes their explicit Min and Max, so no earlier manual range is carried over on any of the
    ''' three scales.
    ''' </summary>
    Private Sub reset_scale(ByVal axis As Xceed.Chart.Core.Axis)
        With axis.NumericScale
            .AutoMax = True
            .AutoMin = True
            .Min = 0.0#
            .Max = 0.0#
        End With
        With axis.DateTimeScale
            .AutoMax = True
            .AutoMin = True
            .Min = 0.0#
            .Max = 0.0#
        End With
        With axis.LogarithmicScale
            .AutoMax = True
            .AutoMin = True
            .Min = 0.0#
            .Max = 0.0#
        End With
    End Sub
    Private Sub btnapplyall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnapplyall.Click
        Dim ser As AQTChartSeries
        Try
            ' Nothing is copied without a selected series. If one series fails, the series already
            ' processed keep their changes, and the chart is still redrawn.
            If selected_series Is Nothing Then Exit Sub
            For Each ser In chart.chart_series_active()
                ser.set_shadow(selected_series.has_shadow())
                chart.CopyProperties(selected_series.Series, ser.Series)
            Next
        Catch ex As Exception

        End Try
        RefreshChart()
    End Sub
    ''' <summary>
    ''' The caption is taken in this order: chart.ChartCaption, then the query caption, then the
    ''' first header's text, then "Chart". For example, ChartCaption "Sales" gives "Charting - Sales
    ''' - " followed by db.Name. The toolbar button shows btext, which falls back to the same
    ''' caption when empty. The button's tooltip is the full window title.
    ''' </summary>
    Private Sub set_caption()
        Dim b As String = ""
        Dim btext As String = ""
        Dim mx As String
        ' The SQL is parsed again only when it differs from the text already cached in qinfo.
        If qinfo.sql <> chart.sql Then
            splitsql_queryinfo(db, chart.sql, qinfo, False, False)
        End If

        If chart.ChartCaption <> "" Then
            b = chart.ChartCaption
        Else
            b = get_query_caption(db, qinfo, "", 0, btext)
        End If
        If b = "" Then b = chart.GetHeaderFooterText(xc, True, 1)
        If b = "" Then b = "Chart"
        If btext = "" Then btext = b
        mx = "Charting - " & b
        If db IsNot Nothing Then mx = mx & " - " & db.Name
        Me.Text = mx
        If sbutt IsNot Nothing Then
            dbamdi.set_button_caption(sbutt, btext, False)
            sbutt.ToolTipText = Me.Text

        End If

    End Sub

    Private Sub Load_ZAxis_cols()
        loadcols(cmbzaxis, chart.ZAxisColName)

    End Sub
    ''' <summary>
    ''' Fills the combo with the same item objects that lstdata holds, replacing any earlier items,
    ''' and then tries to select selectedvalue. If anything fails, the combo keeps whatever was
    ''' added before the failure.
    ''' </summary>
    Private Sub loadcols(ByVal cmb As ComboBox, ByVal selectedvalue As String)
        Dim x As Object
        Try
            cmb.Items.Clear()
            For Each x In lstdata.Items
                cmb.Items.Add(x)
            Next
            cmb.SelectedItem = selectedvalue
        Catch ex As Exception

        End Try
    End Sub


    Private Sub chkgridmaj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkgridmaj.CheckedChanged
        Try
            If TabLoading Then Exit Sub
            ' A Z axis draws its major gridlines on the back wall. X and Y axes draw them on the
            ' floor.
            If selected_axis_type = "Z" Then
                selected_axis.SetMajorShowAtWall(ChartWallType.Back, chkgridmaj.Checked)

            Else
                selected_axis.SetMajorShowAtWall(ChartWallType.Floor, chkgridmaj.Checked)
            End If

            RefreshChart()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the help text that explains how data and label columns are turned into chart points.
    ''' </summary>
    Private Function do_msg() As String

        Return "How charting works....." & vbCrLf & _
                      "a) There will be one point on the chart per row in your table" & vbCrLf & _
                    "b) The Data Column specifies the (numeric) value you want charted" & vbCrLf & _
                    "c) you can have multiple Data Columns if you want to chart multiple values" & vbCrLf & _
                    "d) the Label Column is used to identify your values (these are shown on the horizontal axis)" & vbCrLf & _
                    "e) if your Label Column is numeric or date, you can specify the Scaling option to scale the horizontal axis correctly" & vbCrLf & vbCrLf & _
                    "Charting will be slow if your table has a large number of rows! In this case you may wish to summarise your table before charting it" & vbCrLf & vbCrLf & _
                    "To proceed, please select a Data Column and a Label Column"


    End Function
    Private Sub hsbLabelVpos_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbLabelVpos.Scroll
        Try
            ' The tooltip shows the raw scrollbar value even when no label is selected. The margin
            ' is applied only when a label is selected.
            tt.SetToolTip(hsbLabelVpos, hsbLabelVpos.Value.ToString)
            If selected_label IsNot Nothing Then
                selected_label.VerticalMargin = hsbLabelVpos.Value
                RefreshChart()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub hsbLabelHpos_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbLabelHpos.Scroll
        Try
            tt.SetToolTip(hsbLabelHpos, hsbLabelHpos.Value.ToString)
            If selected_label IsNot Nothing Then
                selected_label.HorizontalMargin = hsbLabelHpos.Value
                RefreshChart()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLabelFreq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLabelFreq.Click
        Try
            ' There are three cases. With rblab2 set, ticks are spaced by the txtTickEvery value.
            ' With scaling on, or when the axis is not X, the tick count sets the maximum number
            ' of ticks. Otherwise an automatic X axis shows a label every N data points, so a
            ' count of 5 puts 5 points between labels. Text that CDbl cannot convert throws, and
            ' then the chart is not redrawn.
            If rblab2.Checked Then
                UpdateNumberOfTicks(CDbl(txtTickEvery.Text))
            Else
                If chart.ScalingSelected = True Or Xaxis = False Then
                    UpdateMaxTickCount(CInt(txtTickCount.Value))
                Else
                    If selected_axis IsNot Nothing Then
                        If selected_axis.ScaleMode = AxisScaleMode.Automatic Then
                            selected_axis.DimensionScale.NumberOfDataPointsBetweenLabels = CInt(txtTickCount.Value)
                        End If
                    End If
                End If
            End If
            RefreshChart()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Customize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Customize.Click
        Try
            ' The toolbar is rebuilt and the layout resized only when the customise dialog reports
            ' a change.
            If ModMenuToolBar.show_toolbar_customise(toollist, showcaption, default_toollist, toolbar_id, 1) Then
                show_toolbar()
                do_resize()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChartToolbarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menToolbar.Click
        Try
            ' The menu tick mirrors the toolbar's new visibility.
            xct.Visible = Not (xct.Visible)
            menToolbar.Checked = xct.Visible
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each entry of chart.labels is tied to xc.Labels(i - 1), with i counting from 1. Entries beyond
    ''' xc.Labels.Count keep their existing lbl.
    ''' </summary>
    Private Sub Load_Listheader(ByVal setlast As Boolean)
        Dim hc As AQTChart.chart_label
        Dim i As Short = 0
        Try
            i = 0
            lstlabel.Items.Clear()
            For Each hc In chart.labels
                i = i + 1
                ' The index check stops an out-of-range lookup when chart.labels has more entries
                ' than the chart's label collection.
                If i <= xc.Labels.Count Then hc.lbl = xc.Labels(i - 1)
                lstlabel.Items.Add(hc)
            Next
            ' Setting SelectedIndex fires lstlabel_SelectedIndexChanged, which loads the label
            ' into the editing controls. setlast picks the newest entry, which the add buttons
            ' rely on after appending.
            If lstlabel.Items.Count > 0 Then
                If setlast Then
                    lstlabel.SelectedIndex = lstlabel.Items.Count - 1
                Else
                    lstlabel.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnaddh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaddH.Click
        Try
            chart.AddHeaderFooter(xc, True, "Header")
            Load_Listheader(True)
            txtHeader.Focus()
            RefreshChart()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lstlabel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstlabel.SelectedIndexChanged
        Dim sh As Short = CType(lstlabel.SelectedIndex, Short)

        Try
            ' The index is checked against xc.Labels.Count rather than the list count, so list
            ' entries past the chart's labels are not loaded for editing.
            If sh >= 0 And sh < xc.Labels.Count Then
                selected_chart_caption = CType(lstlabel.SelectedItem, AQTChart.chart_label)
                selected_label = selected_chart_caption.lbl

                If selected_label IsNot Nothing Then
                    Dim s1 As String = selected_chart_caption.labeltext
                    ' The text shown falls back from the stored caption text, to the label's own
                    ' text, to "Label".
                    If s1 = "" Then s1 = selected_label.Text
                    If s1 = "" Then s1 = "Label"
                    txtChartLabel.Text = s1

                    ' A margin or orientation outside a scrollbar's Minimum and Maximum makes the
                    ' Value assignment throw. The exception is swallowed, so the controls after it
                    ' keep their old values.
                    hsbLabelVpos.Value = CInt(selected_label.VerticalMargin)
                    hsbLabelHpos.Value = CInt(selected_label.HorizontalMargin)
                    chkLabelBord.Checked = selected_label.TextProps.Backplane.Visible
                    hsborient.Value = CInt(selected_label.TextProps.Orientation)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnaddF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaddF.Click
        Try
            chart.AddHeaderFooter(xc, False, "Footer")
            Load_Listheader(True)
            txtHeader.Focus()
            RefreshChart()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btmlabelrem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmlabelrem.Click
        Try
            If selected_label IsNot Nothing Then
                ' The label is removed both from the chart and from the stored captions. This
                ' keeps the two lists matched by position, which Load_Listheader depends on.
                xc.Labels.RemoveAsReferense(selected_label)
                chart.RemoveCaption(selected_chart_caption)

            End If
            RefreshChart()
            ' After a removal the list is rebuilt with the last entry selected.
            Load_Listheader(True)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkLabelBord_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLabelBord.CheckedChanged
        If TabLoading Then Exit Sub
        Try
            If selected_label IsNot Nothing Then
                selected_label.TextProps.Backplane.Visible = chkLabelBord.Checked
                RefreshChart()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub hsborient_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsborient.Scroll
        Try
            tt.SetToolTip(hsborient, hsborient.Value.ToString)
            If selected_label IsNot Nothing Then
                selected_label.TextProps.Orientation = hsborient.Value
                RefreshChart()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbLightScheme_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLightScheme.SelectedIndexChanged
        Dim ls As LightScheme
        Try
            If TabLoading Then Exit Sub
            ' The combo index is cast directly to LightScheme, so the combo items must stay in the
            ' same order as the enumeration values.
            ls = CType(cmbLightScheme.SelectedIndex, LightScheme)
            xc.Charts(0).LightModel.SetPredefinedScheme(ls)

            RefreshChart()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub gbyData_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbyData.Enter
        ' The data group box is highlighted while focus is inside it and cleared when focus
        ' leaves.
        gbyData.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub gbyData_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbyData.Leave

        gbyData.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Applies the box style to every tab page by calling the control overload on each one.
    ''' </summary>
    Private Sub SetBoxColors(ByVal bc As System.Drawing.Color)
        Dim tp As TabPage
        Try
            For Each tp In tc.TabPages
                SetBoxColors(tp, bc)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Group boxes get the colour, a fixed width of 260 and a bold caption font. Their direct
    ''' children are set back to regular weight, so only the caption stays bold. Panels are searched
    ''' recursively, but controls nested deeper inside a group box are not visited.
    ''' </summary>
    Private Sub SetBoxColors(ByVal c As Control, ByVal bc As Color)
        Dim d As Control
        Dim a As Control
        For Each d In c.Controls
            If TypeOf d Is GroupBox Then
                d.BackColor = bc
                d.Width = 260
                d.Font = New Font(d.Font, FontStyle.Bold)

                For Each a In d.Controls
                    a.Font = New Font(a.Font, FontStyle.Regular)

                Next
            End If

            If TypeOf d Is Panel Then
                SetBoxColors(d, bc)

            End If
        Next
    End Sub

    Private Sub rbChartAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbChartAll.CheckedChanged
        Try
            If TabLoading Then Exit Sub
            ' CheckedChanged also fires when the button is unchecked, so only the checked state
            ' switches to charting every row and rebuilds the chart.
            If rbChartAll.Checked = False Then Exit Sub
            If chart IsNot Nothing Then
                chart.ChartAll = True
                chart.ChartHighest = False
                txtDataNum.Enabled = False
                do_chart(False, True, True, False, False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub rbChartOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbChartOnly.CheckedChanged
        Try
            If TabLoading Then Exit Sub
            ' The default of 20 is written before the checked test, so it also happens on uncheck.
            ' Changing the text fires txtDataNum_TextChanged, which stores 20 in
            ' chart.ChartNumVals.
            If txtDataNum.Text = "" Then txtDataNum.Text = CStr(20)
            If rbChartOnly.Checked = False Then Exit Sub
            If chart IsNot Nothing Then
                chart.ChartAll = False
                chart.ChartHighest = False
                txtDataNum.Enabled = True
                do_chart(False, True, True, False, False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtDataNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataNum.TextChanged

        Try
            If TabLoading Then Exit Sub
            If txtDataNum.Text = "" Then Exit Sub

            ' IsNumeric accepts text such as 2.5 that Integer.Parse rejects. That exception is
            ' swallowed, and ChartNumVals keeps its previous value.
            If IsNumeric(txtDataNum.Text) Then
                chart.ChartNumVals = Integer.Parse(txtDataNum.Text)
            Else
                MessageBox.Show("Enter a number")
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtsource_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsource.TextChanged
        ' While TabLoading is set, loading the text does not overwrite chart.sql.
        If Not TabLoading Then chart.sql = txtsource.Text
    End Sub

    Private Sub optsource1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optsource1.CheckedChanged
        ' When the first source option is checked, the SQL box is disabled and the chart does not
        ' take its data from chart.sql.
        txtsource.Enabled = Not (optsource1.Checked)
        chart.get_data_from_sql = Not (optsource1.Checked)

    End Sub

    Private Sub dbachart_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

    End Sub

    Private Sub dbachart_MaximizedBoundsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MaximizedBoundsChanged

    End Sub
    Private Sub dbachart_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        do_resize()
    End Sub
    ''' <summary>
    ''' The split container sits below the toolbar, which is taken as 45 pixels tall when captions
    ''' are shown and 25 otherwise, plus a 5-pixel gap. Its height fills down to the status bar less
    ''' a 40-pixel margin. For example, with ts.Top 0 and captions shown, sc.Top is 50, and a
    ''' 600-pixel form with a 22-pixel status bar gives a height of 488. On Error Resume Next skips
    ''' any assignment that fails, such as a negative height on a very small form.
    ''' </summary>
    Private Sub do_resize()
        On Error Resume Next
        Dim h As Short
        If showcaption = 1 Then h = 45 Else h = 25
        sc.Top = ts.Top + h + 5
        sc.Height = Me.Height - stat.Height - sc.Top - 40
        sc.Left = 5
        sc.Width = Me.Width - 20

    End Sub
    ''' <summary>
    ''' Fills the group box with a vertical gradient from lavender to white. A zero-height rectangle
    ''' is skipped because a LinearGradientBrush cannot be built from it. The brush is disposed
    ''' after each paint.
    ''' </summary>
    Private Sub GPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As GroupBox = CType(sender, GroupBox)
        If g.DisplayRectangle.Height = 0 Then Exit Sub
        Dim lb As New Drawing2D.LinearGradientBrush(g.DisplayRectangle, Color.Lavender, Color.White, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(lb, g.DisplayRectangle)
        lb.Dispose()

    End Sub
    ''' <summary>
    ''' Hides the left panel of the split container and clears the menu tick that mirrors it.
    ''' </summary>
    Public Sub HideToolbar()
        menpanel.Checked = False
        sc.Panel1Collapsed = True
    End Sub

    ''' <summary>
    ''' The redrawing_chart flag turns nested calls into no-ops. DoEvents lets the status message
    ''' paint, but it can also dispatch other handlers that call RefreshChart; those return at once.
    ''' DoEvents is skipped while the form is loading. The flag is cleared after the Try block, so a
    ''' failed redraw does not block later redraws. In that case the status text is not restored.
    ''' </summary>
    Public Sub RefreshChart()
        Try
            Dim s1 As String = statmsg.Text
            If redrawing_chart Then Exit Sub
            redrawing_chart = True
            statmsg.Text = "Note: redrawing chart...."
            If loading_form = False Then DoEvents()
            xc.Refresh()
            statmsg.Text = s1
        Catch ex As Exception

        End Try
        redrawing_chart = False

    End Sub
    ''' <summary>
    ''' The exclusion grid has three columns: column name, operator and value, 120, 40 and 60 wide.
    ''' The first two edit through combo boxes. The column-name combo is created empty here, and the
    ''' operator combo gets the six comparison operators.
    ''' </summary>
    Public Sub setup_grid()
        grid_setup_xg(xgex, True, True, "simple")
        grid_setcols_xg(xgex, "Colname,Op,Value", "120,40,60", False, "", "", "", True, "", False, "")

        xgex_colname_combo = New WinComboBox
        xgex_colop_combo = New WinComboBox
        CType(xgex.DataRowTemplate, DataRow).MinHeight = 20
        With xgex
            .ReadOnly = False
            .Columns(0).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(xgex_colname_combo)
            .Columns(1).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(xgex_colop_combo)
        End With


        xgex_colop_combo.Items.Clear()
        xgex_colop_combo.Items.Add("<")
        xgex_colop_combo.Items.Add("<=")
        xgex_colop_combo.Items.Add(">")
        xgex_colop_combo.Items.Add(">=")
        xgex_colop_combo.Items.Add("=")
        xgex_colop_combo.Items.Add("<>")

    End Sub

    Private Sub btnxsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxsave.Click
        Dim rw As DataRow
        Try
            ' ExcludeVals is rebuilt from scratch, and only grid rows with all three cells filled
            ' become exclusion rules. The chart is then rebuilt, and the count box shows how many
            ' values remain.
            chart.ExcludeVals.Clear()
            For Each rw In xgex.DataRows
                If rw.Cells(0).Value IsNot Nothing And rw.Cells(0).Value <> "" And _
                    rw.Cells(1).Value IsNot Nothing And rw.Cells(1).Value <> "" And _
                    rw.Cells(2).Value IsNot Nothing And rw.Cells(2).Value <> "" Then
                    Dim rw1 As New AQTChartEx
                    chart.ExcludeVals.Add(rw1)
                    rw1.ExcludeCol = CStr(rw.Cells(0).Value)
                    rw1.ExcludeOp = CStr(rw.Cells(1).Value)
                    rw1.ExcludeVal = CStr(rw.Cells(2).Value)
                End If
            Next
            do_chart(False, True, True, False, False)
            txtnumvals.Text = chart.GetNumValues(xc).ToString

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnxadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxadd.Click
        Dim rw As DataRow
        Try
            rw = xgex.DataRows.AddNew
            rw.EndEdit()
            If xgex_colname_combo.Items.Count > 0 Then
                ' A new row starts with the first field of the first column-name item, when the
                ' combo has any items.
                rw.Cells(0).Value = xgex_colname_combo.Items(0)(0).ToString

            End If
            ' Single-click editing is set so the new row's cells open their editors on the first
            ' click.
            xgex.SingleClickEdit = True

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnxdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxdel.Click
        Dim rw As DataRow
        Try
            ' Deleting a row changes only the grid. chart.ExcludeVals changes when the save button
            ' is pressed.
            rw = xgex.CurrentRow
            If rw IsNot Nothing Then
                rw.Remove()
            End If
        Catch ex As Exception

        End Try
    End Sub


#End Region

End Class
