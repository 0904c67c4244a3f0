// Stand-in for the Xceed Chart library (Xceed.Chart.Core): the chart, its axes, series, legends and settings.
// Only the members the program calls; ChartRenderer draws them with GDI+.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Xceed.Chart.GraphicsCore;
using Xceed.Chart.Standard;
using Xceed.Chart.Utilities;

namespace Xceed.Chart.Core
{
    /// <summary>A list of values (numbers, labels or objects) of one series.</summary>
    public class DataSeries : IEnumerable
    {
        internal readonly List<object> Items = new List<object>();
        public DataSeries() { }
        public DataSeries(DataSeriesType type, string name, DataSeriesMask mask) { Type = type; Name = name; Mask = mask; }
        public DataSeriesType Type { get; set; }
        public string Name { get; set; } = "";
        public DataSeriesMask Mask { get; set; }
        public int Count => Items.Count;
        public object this[int index] { get => Items[index]; set => Items[index] = value; }
        public int Add(object value) { Items.Add(value); return Items.Count - 1; }
        public void Clear() { Items.Clear(); }
        public IEnumerator GetEnumerator() => Items.GetEnumerator();

        internal double Number(int index)
        {
            if (index < 0 || index >= Items.Count) return 0;
            object v = Items[index];
            if (v == null || v is DBNull) return 0;
            if (v is DateTime d) return d.ToOADate();
            double r;
            return double.TryParse(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture),
                System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, out r) ? r
                : (double.TryParse(v.ToString(), out r) ? r : 0);
        }
    }

    public class DataLabels
    {
        public DataLabelsMode Mode { get; set; } = DataLabelsMode.None;
        public string Format { get; set; } = "<value>";
        public int DrawEvery { get; set; } = 1;
        public VertAlign VertAlign { get; set; } = VertAlign.Top;
    }

    public class SeriesLegend
    {
        public SeriesLegendMode Mode { get; set; } = SeriesLegendMode.Series;
        public string Format { get; set; } = "<label>";
    }

    public class SeriesInteractivity
    {
        public SeriesTooltipMode TooltipMode { get; set; }
        public string TooltipFormat { get; set; } = "";
    }

    public class Markers
    {
        public bool Visible { get; set; }
        public float Width { get; set; } = 2.5f;
        public float Height { get; set; } = 2.5f;
        public float Depth { get; set; } = 2.5f;
        public PointStyle Style { get; set; } = PointStyle.Cylinder;
        public FillEffect FillEffect { get; set; } = new FillEffect(Color.White);
        public LineProperties Border { get; set; } = new LineProperties(1, Color.Black);
    }

    public enum PointStyle { Bar, Cylinder, Cone, InvertedCone, Pyramid, InvertedPyramid, Sphere, Ellipse, Cross, DiagonalCross, Star }
    public enum BarStyle { Bar, Cylinder, Cone, InvertedCone, Pyramid, InvertedPyramid, Ellipsoid, SmoothEdgeBar, CutEdgeBar }

    public class Appearance
    {
        public List<FillEffect> FillEffects { get; } = new List<FillEffect>();
        public List<LineProperties> LineProperties { get; } = new List<LineProperties>();
        public AppearanceFillMode FillMode { get; set; } = AppearanceFillMode.Series;
    }

    /// <summary>Base of every series: its name, values, labels and how it is shown.</summary>
    public abstract class SeriesBase
    {
        public bool OnPrimaryY { get; set; } = true;
        public bool OnSecondaryY { get; set; }

        public void DisplayOnAxis(StandardAxis axis, bool show)
        {
            if (axis == StandardAxis.PrimaryY) OnPrimaryY = show;
            else if (axis == StandardAxis.SecondaryY) OnSecondaryY = show;
        }

        public bool IsDisplayedOnAxis(StandardAxis axis)
        {
            if (axis == StandardAxis.PrimaryY) return OnPrimaryY;
            if (axis == StandardAxis.SecondaryY) return OnSecondaryY;
            return true;
        }

        public string Name { get; set; } = "";
        public bool Visible { get; set; } = true;
        public DataLabels DataLabels { get; set; } = new DataLabels();
        public SeriesLegend Legend { get; set; } = new SeriesLegend();
    }

    public abstract class Series : SeriesBase
    {
        public DataSeries Values { get; set; } = new DataSeries(DataSeriesType.Numbers, "values", DataSeriesMask.Values);
        public DataSeries Labels { get; set; } = new DataSeries(DataSeriesType.Strings, "labels", DataSeriesMask.Labels);
        public SeriesInteractivity Interactivity { get; set; } = new SeriesInteractivity();
        public Markers Markers { get; set; } = new Markers();
        public Appearance Appearance { get; set; } = new Appearance();
        public bool Shadow { get; set; }

        /// <summary>The fill used when a series is drawn.</summary>
        internal virtual FillEffect MainFill => null;
        internal virtual LineProperties MainBorder => null;
    }

    public abstract class XYScatterSeries : Series
    {
        public bool UseXValues { get; set; }
        public bool UseZValues { get; set; }
        public DataSeries XValues { get; set; } = new DataSeries(DataSeriesType.Numbers, "x", DataSeriesMask.XValues);
        public DataSeries ZValues { get; set; } = new DataSeries(DataSeriesType.Numbers, "z", DataSeriesMask.ZValues);
    }

    public class BarSeries : XYScatterSeries
    {
        public BarStyle BarStyle { get; set; } = BarStyle.Bar;
        public float WidthPercent { get; set; } = 70f;
        public float DepthPercent { get; set; } = 50f;
        public MultiBarMode MultiBarMode { get; set; } = MultiBarMode.Series;
        public FillEffect BarFillEffect { get; set; } = new FillEffect(Color.SteelBlue);
        public LineProperties BarBorder { get; set; } = new LineProperties(1, Color.Black);
        internal override FillEffect MainFill => BarFillEffect;
        internal override LineProperties MainBorder => BarBorder;
    }

    public class LineSeries : XYScatterSeries
    {
        public LineSeriesStyle LineStyle { get; set; } = LineSeriesStyle.Plain;
        public float DepthPercent { get; set; } = 50f;
        public int LineWidth { get; set; } = 2;
        public FillEffect LineFillEffect { get; set; } = new FillEffect(Color.SteelBlue);
        public LineProperties LineBorder { get; set; } = new LineProperties(2, Color.SteelBlue);
        internal override FillEffect MainFill => LineFillEffect;
        internal override LineProperties MainBorder => LineBorder;
    }

    public class AreaSeries : XYScatterSeries
    {
        public float DepthPercent { get; set; } = 50f;
        public bool DropLines { get; set; }
        public MultiAreaMode MultiAreaMode { get; set; } = MultiAreaMode.Series;
        public FillEffect AreaFillEffect { get; set; } = new FillEffect(Color.SteelBlue);
        public LineProperties AreaBorder { get; set; } = new LineProperties(1, Color.Black);
        internal override FillEffect MainFill => AreaFillEffect;
        internal override LineProperties MainBorder => AreaBorder;
    }

    public class PointSeries : XYScatterSeries
    {
        public PointStyle PointStyle { get; set; } = PointStyle.Ellipse;
        public float Size { get; set; } = 2.5f;
        public FillEffect PointFillEffect { get; set; } = new FillEffect(Color.SteelBlue);
        public LineProperties PointBorder { get; set; } = new LineProperties(1, Color.Black);
        internal override FillEffect MainFill => PointFillEffect;
        internal override LineProperties MainBorder => PointBorder;
    }

    public class BubbleSeries : XYScatterSeries
    {
        public PointStyle BubbleStyle { get; set; } = PointStyle.Ellipse;
        public float MinSize { get; set; } = 1f;
        public float MaxSize { get; set; } = 5f;
        public DataSeries Sizes { get; set; } = new DataSeries(DataSeriesType.Numbers, "sizes", DataSeriesMask.Sizes);
        public FillEffect BubbleFillEffect { get; set; } = new FillEffect(Color.SteelBlue);
        public LineProperties BubbleBorder { get; set; } = new LineProperties(1, Color.Black);
        internal override FillEffect MainFill => BubbleFillEffect;
        internal override LineProperties MainBorder => BubbleBorder;
    }

    public class PieSeries : Series
    {
        public PieStyle PieStyle { get; set; } = PieStyle.Pie;
        public float BeginAngle { get; set; }
        public PieLabelMode LabelMode { get; set; } = PieLabelMode.Outside;
        public DataSeries Detachments { get; set; } = new DataSeries(DataSeriesType.Numbers, "detach", DataSeriesMask.Detach);
        public FillEffect PieFillEffect { get; set; } = new FillEffect(Color.SteelBlue);
        internal override FillEffect MainFill => PieFillEffect;
    }

    public class SeriesCollection : List<Series>
    {
        public Series Add(SeriesType type)
        {
            Series s;
            switch (type)
            {
                case SeriesType.Bar: s = new BarSeries(); break;
                case SeriesType.Line: s = new LineSeries(); break;
                case SeriesType.Area: s = new AreaSeries(); break;
                case SeriesType.Pie: s = new PieSeries(); break;
                case SeriesType.Point: s = new PointSeries(); break;
                default: s = new BubbleSeries(); break;
            }
            // A new series takes the next colour of the palette.
            Color c = ChartRenderer.SeriesColor(null, Count);
            if (s.MainFill != null) s.MainFill.Color = c;
            if (s is LineSeries l) l.LineBorder.Color = c;
            Add(s);
            return s;
        }
    }

    /// <summary>Minimum, maximum and tick count of a numeric, logarithmic or date scale.</summary>
    public class AxisScale
    {
        public bool AutoLabels { get; set; } = true;
    }

    public class AxisScaleValue : AxisScale
    {
        public bool AutoMin { get; set; } = true;
        public bool AutoMax { get; set; } = true;
        public double Min { get; set; }
        public double Max { get; set; }
        public int MaxTickCount { get; set; } = 10;
        public double CustomStep { get; set; } = 1;
    }

    public class NumericAxisScale : AxisScaleValue
    {
        public MajorTickModeNumeric MajorTickMode { get; set; }
    }

    public class LogarithmicAxisScale : AxisScaleValue
    {
        public MajorTickModeLogarithmic MajorTickMode { get; set; }
    }

    public class DateTimeAxisScale : AxisScaleValue
    {
        public MajorTickModeDateTime MajorTickMode { get; set; }
        public int MonthsStep { get; set; } = 1;
    }

    public class DimensionAxisScale : AxisScale
    {
        public int NumberOfDataPointsBetweenLabels { get; set; } = 1;
    }

    public class AxisValueFormatting
    {
        public ValueFormat Format { get; set; } = ValueFormat.Number;
        public string CustomFormat { get; set; } = "";

        /// <summary>A value as the axis shows it; date formats, and any format on a date axis, read it as an OLE date.</summary>
        internal string FormatValue(double v, AxisScaleMode mode)
        {
            bool date = mode == AxisScaleMode.DateTime || Format >= ValueFormat.ShortDate;
            try
            {
                if (date)
                {
                    DateTime d = DateTime.FromOADate(v);
                    switch (Format)
                    {
                        case ValueFormat.Custom: case ValueFormat.NumericFormat: return d.ToString(string.IsNullOrEmpty(CustomFormat) ? "d" : CustomFormat);
                        case ValueFormat.LongDate: return d.ToString("D");
                        case ValueFormat.LongTime: return d.ToString("T");
                        case ValueFormat.ShortTime: return d.ToString("t");
                        case ValueFormat.DateTime: return d.ToString("g");
                        default: return d.ToString("d");
                    }
                }
                switch (Format)
                {
                    case ValueFormat.Custom: case ValueFormat.NumericFormat: return v.ToString(string.IsNullOrEmpty(CustomFormat) ? "G6" : CustomFormat);
                    case ValueFormat.Currency: return v.ToString("C");
                    case ValueFormat.Scientific: return v.ToString("0.###E+0");
                    case ValueFormat.Percentage: return v.ToString("P0");
                    default: return v.ToString("#,##0.##");
                }
            }
            catch (ArgumentException) { return v.ToString(); }
            catch (FormatException) { return v.ToString(); }
        }
    }

    public class AxisTitleText : TextProperties
    {
        public Point Offset { get; set; }
    }

    public class Axis
    {
        internal Axis() { }
        internal Axis(StandardAxis id)
        {
            Id = id;
            PredefinedPosition = id == StandardAxis.PrimaryY ? AxisPredefinedPosition.Left : id == StandardAxis.SecondaryY ? AxisPredefinedPosition.Right
                : id == StandardAxis.SecondaryX ? AxisPredefinedPosition.Top : AxisPredefinedPosition.Bottom;
        }
        public AxisPredefinedPosition PredefinedPosition { get; set; }
        public StandardAxis Id { get; set; }
        public bool Visible { get; set; } = true;
        public string Title { get; set; } = "";
        public AxisTitleText TitleText { get; set; } = new AxisTitleText();
        public AxisLabelText Text { get; set; } = new AxisLabelText();
        public List<string> Labels { get; set; } = new List<string>();
        public AxisScaleMode ScaleMode { get; set; } = AxisScaleMode.Numeric;
        public AxisValueFormatting ValueFormatting { get; set; } = new AxisValueFormatting();
        public NumericAxisScale NumericScale { get; set; } = new NumericAxisScale();
        public LogarithmicAxisScale LogarithmicScale { get; set; } = new LogarithmicAxisScale();
        public DateTimeAxisScale DateTimeScale { get; set; } = new DateTimeAxisScale();
        public DimensionAxisScale DimensionScale { get; set; } = new DimensionAxisScale();
        public bool StaggerTexts { get; set; }
        public int StaggerLevels { get; set; } = 2;
        public List<ChartWallType> MajorGridWalls { get; set; } = new List<ChartWallType>();

        public void SetMajorShowAtWall(ChartWallType wall, bool show)
        {
            MajorGridWalls.Remove(wall);
            if (show) MajorGridWalls.Add(wall);
        }

        public bool GetMajorShowAtWall(ChartWallType wall) => MajorGridWalls.Contains(wall);

        public void SetPredefinedTextLayout(PredefinedTextLayout layout)
        {
            StaggerTexts = false;
            switch (layout)
            {
                case PredefinedTextLayout.Vertical: Text.Orientation = 90f; break;
                case PredefinedTextLayout.Rotated45: Text.Orientation = 45f; break;
                case PredefinedTextLayout.Slanted: Text.Orientation = 0f; break;
                case PredefinedTextLayout.Rotated315: Text.Orientation = 315f; break;
                case PredefinedTextLayout.Stagger2T: Text.Orientation = 0f; StaggerTexts = true; StaggerLevels = 2; break;
                case PredefinedTextLayout.Stagger3T: Text.Orientation = 0f; StaggerTexts = true; StaggerLevels = 3; break;
                default: Text.Orientation = 0f; break;
            }
        }
    }

    public class AxisLabelText : TextProperties { }

    public class AxisCollection : List<Axis>
    {
        public Axis this[StandardAxis id]
        {
            get
            {
                foreach (Axis a in this) if (a.Id == id) return a;
                var n = new Axis(id);
                Add(n);
                return n;
            }
        }
    }

    public class ChartWall
    {
        public ChartWallType Type { get; set; }
        public bool Visible { get; set; } = true;
        public FillEffect FillEffect { get; set; } = new FillEffect(Color.WhiteSmoke);
        public LineProperties Border { get; set; } = new LineProperties(1, Color.Gray);
    }

    /// <summary>One chart area of the control: its series, axes and walls.</summary>
    public class Chart
    {
        public SeriesCollection Series { get; set; } = new SeriesCollection();
        public AxisCollection Axes { get; set; } = new AxisCollection();
        public List<ChartWall> Walls { get; set; } = new List<ChartWall>();
        public bool Visible { get; set; } = true;
        public PredefinedChartStyle PredefinedChartStyle { get; set; } = PredefinedChartStyle.Vertical;
        /// <summary>Width and height of the chart area in percent of the control.</summary>
        public float Width { get; set; } = 100f;
        public float Height { get; set; } = 100f;
        public LightModel LightModel { get; set; } = new LightModel();

        public Axis Axis(StandardAxis id) => Axes[id];

        public ChartWall Wall(ChartWallType type)
        {
            foreach (ChartWall w in Walls) if (w.Type == type) return w;
            var n = new ChartWall { Type = type };
            Walls.Add(n);
            return n;
        }
    }

    public class LightModel
    {
        public LightScheme PredefinedScheme { get; set; } = LightScheme.None;
        /// <summary>
        /// Only records the scheme, and nothing reads it back to light the chart, unlike the
        /// library, where a predefined scheme sets up the chart's light sources.
        /// </summary>
        public void SetPredefinedScheme(LightScheme scheme) { PredefinedScheme = scheme; }
    }

    public class ChartCollection : List<Chart>
    {
        public ChartCollection() { }
        internal static ChartCollection WithOneChart()
        {
            var c = new ChartCollection();
            c.Add(new Chart());
            return c;
        }
    }

    public class LegendData
    {
        public LegendExpandMode ExpandMode { get; set; } = LegendExpandMode.RowsOnly;
        public int RowCount { get; set; } = 1;
    }

    public class Legend
    {
        public LegendMode Mode { get; set; } = LegendMode.Automatic;
        public HorzAlign HorzAlign { get; set; } = HorzAlign.Right;
        public VertAlign VertAlign { get; set; } = VertAlign.Center;
        public LegendData Data { get; set; } = new LegendData();
        /// <summary>Where the legend stands, in percent of the chart's width and height.</summary>
        public float HorizontalMargin { get; set; } = 98f;
        public float VerticalMargin { get; set; } = 50f;
        public ChartLabel Header { get; set; } = new ChartLabel();
        public ChartLabel Footer { get; set; } = new ChartLabel();
        public Backplane Backplane { get; set; } = new Backplane();

        /// <summary>Places the legend: 0 top, 1 bottom, 2 left, 3 right, 4 top right, 5 top left.</summary>
        public void SetPredefinedLegendStyle(int style)
        {
            switch (style)
            {
                case 0: Place(HorzAlign.Center, VertAlign.Top, 50, 2); break;
                case 1: Place(HorzAlign.Center, VertAlign.Bottom, 50, 98); break;
                case 2: Place(HorzAlign.Left, VertAlign.Center, 2, 50); break;
                case 4: Place(HorzAlign.Right, VertAlign.Top, 98, 2); break;
                case 5: Place(HorzAlign.Left, VertAlign.Top, 2, 2); break;
                default: Place(HorzAlign.Right, VertAlign.Center, 98, 50); break;
            }
        }

        private void Place(HorzAlign h, VertAlign v, float hm, float vm)
        {
            HorzAlign = h; VertAlign = v; HorizontalMargin = hm; VerticalMargin = vm;
        }
    }

    public class LegendCollection : List<Legend>
    {
        internal static LegendCollection WithOneLegend()
        {
            var c = new LegendCollection();
            c.Add(new Legend());
            return c;
        }
    }

    public class Settings
    {
        public RenderDevice RenderDevice { get; set; } = RenderDevice.GDIPlus;
    }

    public class InteractivityOperationsCollection : List<string> { }

    public class HitTestResult
    {
        public ChartElement ChartElement { get; internal set; } = ChartElement.None;
        public int DataPointIndex { get; internal set; } = -1;
        public Series Series { get; internal set; }
        public Chart Chart { get; internal set; }
        public object Object { get; internal set; }
    }
}
