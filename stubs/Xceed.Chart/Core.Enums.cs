// Stand-in for the Xceed Chart library (Xceed.Chart.Core enums): only the values the program uses.
namespace Xceed.Chart.Core
{
    public enum StandardAxis { PrimaryY = 0, SecondaryY = 1, PrimaryX = 2, SecondaryX = 3, Depth = 4 }
    public enum SeriesType { Bar, Line, Area, Pie, Point, Bubble }
    public enum AxisScaleMode { Dimension, Numeric, DateTime, Logarithmic, Linear, Automatic }
    public enum AxisPredefinedPosition { Left = 0, Right = 1, Bottom = 2, Top = 3 }
    public enum PieStyle { Pie, Torus, SmoothEdgePie }
    public enum PieLabelMode { OutsideExtended, Outside, Inside }
    public enum LightScheme { None, SoftTopLeft, SoftFrontal, SoftTopRight, ShinyTopLeft, ShinyFrontal, ShinyTopRight, MetallicLustre, NorthernLights }
    public enum PredefinedTextLayout { Horizontal = 0, Vertical = 1, Rotated45 = 2, Rotated315 = 3, Stagger2T = 4, Stagger3T = 5, Normal = 6, Slanted = 7 }
    public enum ChartWallType { Floor = 0, Back = 1, SideLeft = 2, SideRight = 3, BackLeft = 4 }
    public enum MultiBarMode { Series, Clustered, Stacked, StackedPercent }
    public enum MultiAreaMode { Series, Stacked, StackedPercent }
    public enum AppearanceFillMode { LeaveUnchanged, Series, DataPoints }
    public enum SeriesLegendMode { None, Series, DataPoint }
    public enum SeriesTooltipMode { None, AttachedData }
    public enum LegendMode { None, Default, Automatic }
    public enum DataLabelsMode { None, Default, Every }
    public enum LineSeriesStyle { Plain, Tape, Tube, Ellipsoid, Steps }
    public enum LegendExpandMode { RowsOnly, ColsOnly, RowsFixed, ColsFixed }
    public enum PredefinedChartStyle { Vertical, HorizontalLeft, HorizontalRight, PredefinedHorizontalBar = HorizontalLeft }
    public enum MajorTickModeNumeric { Auto, CustomStep, NumberOfTicks }
    public enum MajorTickModeLogarithmic { Auto, CustomStep, NumberOfTicks }
    public enum MajorTickModeDateTime { Auto, CustomStep, DaysStep, WeeksStep, MonthsStep, YearsStep }
    public enum ChartElement { None, Background, Chart, Axis, DataPoint, Legend, Label, Wall }
    public enum DataSeriesType { Numbers, Strings, Objects }
    public enum DataSeriesMask { Values = 1, XValues = 2, ZValues = 4, Labels = 8, Detach = 16, Sizes = 32 }
}
