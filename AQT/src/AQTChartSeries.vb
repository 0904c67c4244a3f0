Imports Xceed.Chart.Core
Imports Xceed.Chart.Standard
Imports Xceed.Chart.GraphicsCore

''' <summary>
''' One data column of an AQTChart and the settings of the chart series drawn from it. The settings
''' are kept here while the chart series is rebuilt (SaveSeriesInfo reads them back from the drawn
''' series, AQTChart's Create routines apply them to the new one).
''' </summary>
Friend Class AQTChartSeries
    ''' <summary>
    ''' The data column this series draws. ToString falls back to it when there is no title, and
    ''' FromScriptStatement also uses it as the title when SeriesTitle is still empty.
    ''' </summary>
    Public ColName As String = ""
    Public SeriesType As String = ""
    Public SeriesTitle As String = ""
    Public SeqNo As Short
    Public Active As Boolean = True
    Public Init As Boolean = False
    ''' <summary>
    ''' Assigned only through the Series property, so every series attached to this object receives
    ''' its Shadow setting. set_shadow keeps this series and the Shadow field in step.
    ''' </summary>
    Private drawn_series As Xceed.Chart.Core.Series
    Public DataColNo As Integer
    Public ColType As String = ""
    Public DataTableIndex As Integer
    Public bubble_sizecol As String = ""
    Public bubble_sizecolno As Integer
    Public bubble_sizecolindex As Integer
    Public cummulative As Boolean = False
    Public ShowNulls As Boolean = False
    Public ShowOnRightAxis As Boolean = False
    Public Shadow As Boolean = False

    ''' <summary>
    ''' New sets this from the palette. SaveSeriesInfo then replaces it with the fill of whatever
    ''' series type is drawn: bar, line, area, point or bubble. A pie series leaves it unchanged.
    ''' </summary>
    Public FillEffect As FillEffect
    Public Legend_Format As String = "<label>"
    Public DataLabelsMode As DataLabelsMode = DataLabelsMode.None
    Public DatalabelsFormat As String = "<value>"
    Public DataLabelsDrawEvery As Integer = 1
    Public DataLabelsAlignment As VertAlign = VertAlign.Top
    ''' <summary>
    ''' A pie series has its own label and legend settings. SaveSeriesInfo stores a pie's settings
    ''' here and returns before it reaches the general ones, and CopyFrom copies none of the pie_
    ''' fields.
    ''' </summary>
    Public pie_DataLabelsMode As DataLabelsMode = DataLabelsMode.Every
    Public pie_DatalabelsFormat As String = "<label> <percent>"
    Public pie_DataLabelsDrawEvery As Integer = 1
    Public pie_DataLabelsAlignment As VertAlign = VertAlign.Top
    Public pie_LegendFormat As String = "<label>"
    Public bar_Style As BarStyle = BarStyle.Bar
    Public bar_width As Single = 70
    ''' <summary>
    ''' SaveSeriesInfo also stores an area series' depth here, so a bar and an area drawn from the
    ''' same column share this value.
    ''' </summary>
    Public bar_depth As Single = 50
    Public line_style As LineSeriesStyle = LineSeriesStyle.Plain
    Public line_depth As Single = 50
    Public line_width As Integer = 2
    Public line_bordercolor As Color
    Public line_markers_visible As Boolean = False
    Public line_markers_height As Single = 2.5
    Public line_markers_width As Single = 2.5
    Public line_markers_style As PointStyle = PointStyle.Cylinder
    Public line_markers_FillEffect As New FillEffect(Color.White)
    Public line_markers_borderColor As Color = Color.Black
    ''' <summary>
    ''' SaveSeriesInfo also stores a bubble series' BubbleStyle here. This field therefore serves
    ''' both point and bubble series.
    ''' </summary>
    Public point_style As PointStyle = PointStyle.Ellipse
    Public point_size As Single = 2.5

    Private Shared ReadOnly palette() As Color = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.Firebrick, _
                                                 Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.HotPink}

    Public Sub New(ByVal colname As String, ByVal seriestype As String, ByVal seqno As Short)
        Me.ColName = colname
        Me.SeriesType = seriestype
        Me.SeriesTitle = colname
        Me.SeqNo = seqno
        ' Each new series gets the next colour of the palette.
        Dim clr As Color = palette((Math.Max(seqno, 1) - 1) Mod palette.Length)
        ' The palette index is taken modulo 8, and a seqno of 0 or below is treated as 1. For
        ' example, seqno 1 gives SteelBlue, seqno 8 gives HotPink, and seqno 9 wraps back to
        ' SteelBlue because (9 - 1) Mod 8 = 0. The same colour fills the series and draws the line
        ' border.
        FillEffect = New FillEffect(clr)
        line_bordercolor = clr
    End Sub

    ''' <summary>
    ''' The chart series drawn for this column. A new one takes this series' shadow setting.
    ''' </summary>
    Public Property Series() As Xceed.Chart.Core.Series
        Get
            Return drawn_series
        End Get
        Set(ByVal value As Xceed.Chart.Core.Series)
            drawn_series = value
            ' LoadLayoutFile hands the series read from a .xcf file to this property. That pushes
            ' this object's Shadow onto the loaded series, replacing whatever shadow the file
            ' held.
            If value IsNot Nothing Then value.Shadow = Shadow
        End Set
    End Property

    Public ReadOnly Property HasShadow() As Boolean
        Get
            Return Shadow
        End Get
    End Property

    ''' <summary>
    ''' Returns the same value as HasShadow. Both read the Shadow field.
    ''' </summary>
    Public Function has_shadow() As Boolean
        Return Shadow
    End Function

    Public Sub set_shadow(ByVal value As Boolean)
        Shadow = value
        ' When nothing is drawn yet, only the setting changes. The Series setter applies it when a
        ' series is next assigned.
        If drawn_series IsNot Nothing Then drawn_series.Shadow = value
    End Sub

    ''' <summary>
    ''' A money or currency column type, as the database names it.
    ''' </summary>
    Public Function DataColumnIsCurrency() As Boolean
        ' This is an upper-cased substring test, so case does not matter. "smallmoney" matches,
        ' and so does any type name that merely contains MONEY or CURRENCY.
        Dim t As String = UCase(ColType)
        Return InStr(t, "MONEY") > 0 Or InStr(t, "CURRENCY") > 0
    End Function

    ''' <summary>
    ''' Reads the settings back from the drawn series, so that they survive a redraw.
    ''' </summary>
    Public Sub SaveSeriesInfo(ByVal xc As Xceed.Chart.ChartControl)
        ' When nothing is drawn, the stored settings stay as they are. A redraw then reuses them
        ' unchanged.
        If Series Is Nothing Then Exit Sub
        SeriesTitle = Series.Name
        ' A series counts as being on the right axis only when it is shown on the secondary Y axis
        ' and not on the primary one. A series shown on both axes is saved as a left-axis series.
        ShowOnRightAxis = Series.IsDisplayedOnAxis(StandardAxis.SecondaryY) And Not Series.IsDisplayedOnAxis(StandardAxis.PrimaryY)
        If TypeOf Series Is PieSeries Then
            pie_DataLabelsMode = Series.DataLabels.Mode
            pie_DatalabelsFormat = Series.DataLabels.Format
            pie_DataLabelsDrawEvery = Series.DataLabels.DrawEvery
            pie_DataLabelsAlignment = Series.DataLabels.VertAlign
            pie_LegendFormat = Series.Legend.Format
            Exit Sub
        End If
        ' Bar, line, area, point and bubble series all share these label and legend fields. Below
        ' this point, only the branch matching the drawn type updates its own shape fields.
        DataLabelsMode = Series.DataLabels.Mode
        DatalabelsFormat = Series.DataLabels.Format
        DataLabelsDrawEvery = Series.DataLabels.DrawEvery
        DataLabelsAlignment = Series.DataLabels.VertAlign
        Legend_Format = Series.Legend.Format
        If TypeOf Series Is BarSeries Then
            Dim bs As BarSeries = CType(Series, BarSeries)
            bar_Style = bs.BarStyle
            bar_width = bs.WidthPercent
            bar_depth = bs.DepthPercent
            FillEffect = bs.BarFillEffect
        ElseIf TypeOf Series Is LineSeries Then
            Dim ls As LineSeries = CType(Series, LineSeries)
            line_markers_visible = ls.Markers.Visible
            line_markers_height = ls.Markers.Height
            line_markers_width = ls.Markers.Width
            line_markers_style = ls.Markers.Style
            line_markers_FillEffect = ls.Markers.FillEffect
            line_markers_borderColor = ls.Markers.Border.Color
            line_style = ls.LineStyle
            line_depth = ls.DepthPercent
            FillEffect = ls.LineFillEffect
            line_bordercolor = ls.LineBorder.Color
            line_width = ls.LineBorder.Width
        ElseIf TypeOf Series Is AreaSeries Then
            bar_depth = CType(Series, AreaSeries).DepthPercent
            FillEffect = CType(Series, AreaSeries).AreaFillEffect
        ElseIf TypeOf Series Is PointSeries Then
            point_style = CType(Series, PointSeries).PointStyle
            point_size = CType(Series, PointSeries).Size
            FillEffect = CType(Series, PointSeries).PointFillEffect
        ElseIf TypeOf Series Is BubbleSeries Then
            point_style = CType(Series, BubbleSeries).BubbleStyle
            FillEffect = CType(Series, BubbleSeries).BubbleFillEffect
        End If
    End Sub

    ''' <summary>
    ''' Takes the look of another series: shapes, sizes, labels and legend, not its column or colours.
    ''' </summary>
    Public Sub CopyFrom(ByVal master As AQTChartSeries)
        ' A Nothing master changes nothing. Colours, fills, marker fill and border colour, and the
        ' pie_ settings are not copied, so each series keeps its own palette colour.
        If master Is Nothing Then Exit Sub
        Shadow = master.Shadow
        Legend_Format = master.Legend_Format
        DataLabelsMode = master.DataLabelsMode
        DatalabelsFormat = master.DatalabelsFormat
        DataLabelsDrawEvery = master.DataLabelsDrawEvery
        DataLabelsAlignment = master.DataLabelsAlignment
        bar_Style = master.bar_Style
        bar_width = master.bar_width
        bar_depth = master.bar_depth
        line_style = master.line_style
        line_depth = master.line_depth
        line_width = master.line_width
        line_markers_visible = master.line_markers_visible
        line_markers_height = master.line_markers_height
        line_markers_width = master.line_markers_width
        line_markers_style = master.line_markers_style
        point_style = master.point_style
        point_size = master.point_size
    End Sub

    Public Overrides Function ToString() As String
        ' The title is shown when set, otherwise the column name. A series from New always starts
        ' with a title, because New sets SeriesTitle to the column name.
        If SeriesTitle <> "" Then Return SeriesTitle
        Return ColName
    End Function

    ''' <summary>
    ''' The series as it is written inside "series=(...)" of a chart script.
    ''' </summary>
    Public Function ToScriptStatement() As String
        Dim s As String = "col=" & ColName & ",type=" & SeriesType
        ' The title is written only when it differs from the column. For example, a series on
        ' column SALES titled SALES writes no title= part, and reading the script back restores
        ' the title from col=.
        If SeriesTitle <> "" And SeriesTitle <> ColName Then s &= ",title=" & SeriesTitle
        If bubble_sizecol <> "" Then s &= ",sizecol=" & bubble_sizecol
        ' Only flags that are set are written. When FromScriptStatement reads a statement that
        ' omits a flag, the object keeps its current value for that flag rather than resetting it
        ' to False.
        If cummulative Then s &= ",cumm=y"
        If ShowNulls Then s &= ",nulls=y"
        If ShowOnRightAxis Then s &= ",rightaxis=y"
        If Shadow Then s &= ",shadow=y"
        Return s
    End Function

    Public Sub FromScriptStatement(ByVal statement As String)
        Dim key As String = ""
        Dim value As String = ""
        ' Keys are matched in any case, and unknown keys are ignored. On an object made with New,
        ' SeriesTitle already holds the constructor's column name. A col= value alone therefore
        ' does not change the title, while title= always does, wherever it appears.
        For Each item As String In splitup_line_coll(statement, ",", True, True, True, "", False, False, False, False, False)
            split_two(item, "=", key, value, True)
            Select Case key.ToLower
                Case "col" : ColName = value : If SeriesTitle = "" Then SeriesTitle = value
                Case "type" : SeriesType = value
                Case "title" : SeriesTitle = value
                Case "sizecol" : bubble_sizecol = value
                Case "cumm" : cummulative = is_yes(value)
                Case "nulls" : ShowNulls = is_yes(value)
                Case "rightaxis" : ShowOnRightAxis = is_yes(value)
                Case "shadow" : Shadow = is_yes(value)
            End Select
        Next
    End Sub
End Class
