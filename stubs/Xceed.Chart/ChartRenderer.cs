// Stand-in for the Xceed Chart library: draws a chart control's labels, legend, axes and series with GDI+
// (bar, line, area, point, bubble and pie series), and remembers where each data point went for hit tests.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using Xceed.Chart.Core;
using Xceed.Chart.GraphicsCore;
using Xceed.Chart.Standard;
using Xceed.Chart.Utilities;

namespace Xceed.Chart
{
    internal class ChartRenderer
    {
        private class Hit
        {
            public GraphicsPath Path;
            public Core.Chart Chart;
            public Series Series;
            public int Index;
        }

        private static readonly Font LabelFont = new Font(FontFamily.GenericSansSerif, 8f);
        private readonly List<Hit> hits = new List<Hit>();
        private readonly List<KeyValuePair<RectangleF, Axis>> axisHits = new List<KeyValuePair<RectangleF, Axis>>();

        /// <summary>
        /// Only data points and axes are reported in this stub, and any other spot gives an empty
        /// result, unlike Xceed Chart, which also reports other chart elements.
        /// </summary>
        public HitTestResult HitTest(int x, int y)
        {
            for (int i = hits.Count - 1; i >= 0; i--)
                if (hits[i].Path.IsVisible(x, y))
                    return new HitTestResult { ChartElement = ChartElement.DataPoint, Chart = hits[i].Chart, Series = hits[i].Series, DataPointIndex = hits[i].Index, Object = hits[i].Series };
            foreach (var a in axisHits)
                if (a.Key.Contains(x, y)) return new HitTestResult { ChartElement = ChartElement.Axis, Object = a.Value };
            return new HitTestResult();
        }

        /// <summary>
        /// Only a flat 2D drawing is made in this stub, unlike Xceed Chart, which can also draw
        /// charts in 3D.
        /// </summary>
        public void Draw(ChartControl c, Graphics g, Rectangle bounds)
        {
            foreach (Hit h in hits) h.Path.Dispose();
            hits.Clear();
            axisHits.Clear();
            g.SmoothingMode = SmoothingMode.AntiAlias;
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias;
            if (bounds.Width < 4 || bounds.Height < 4) return;

            using (Brush b = c.Background.FillEffect.CreateBrush(bounds)) g.FillRectangle(b, bounds);

            RectangleF area = bounds;
            area.Inflate(-8, -8);
            float top = area.Top, bottom = area.Bottom;
            foreach (ChartLabel l in c.Labels)
            {
                if (!l.Visible || string.IsNullOrEmpty(l.Text)) continue;
                SizeF sz = g.MeasureString(l.Text, l.TextProps.Font, (int)area.Width);
                float cx = bounds.X + bounds.Width * l.HorizontalMargin / 100f;
                float cy = bounds.Y + bounds.Height * l.VerticalMargin / 100f;
                var r = new RectangleF(cx - sz.Width / 2, cy - sz.Height / 2, sz.Width + 1, sz.Height + 1);
                if (l.VerticalMargin < 50) { r.Y = Math.Max(r.Y, top); top = Math.Max(top, r.Bottom + 2); }
                else { r.Y = Math.Min(r.Y, bottom - r.Height); bottom = Math.Min(bottom, r.Top - 2); }
                if (l.TextProps.Backplane.Visible)
                    using (Brush bb = l.TextProps.Backplane.FillEffect.CreateBrush(r)) g.FillRectangle(bb, r);
                using (Brush tb = new SolidBrush(l.TextProps.Color)) g.DrawString(l.Text, l.TextProps.Font, tb, r);
            }
            area = RectangleF.FromLTRB(area.Left, top, area.Right, bottom);

            Core.Chart chart = c.Charts.FirstOrDefault(ch => ch.Visible);
            if (chart == null) return;
            if (c.Legends.Count > 0 && c.Legends[0].Mode != LegendMode.None)
                area = DrawLegend(g, c.Legends[0], chart, area);
            if (chart.Width > 0 && chart.Width < 100 || chart.Height > 0 && chart.Height < 100)
            {
                float w = area.Width * Math.Max(10, Math.Min(100, chart.Width)) / 100, h = area.Height * Math.Max(10, Math.Min(100, chart.Height)) / 100;
                area = new RectangleF(area.Left + (area.Width - w) / 2, area.Top + (area.Height - h) / 2, w, h);
            }
            if (area.Width < 20 || area.Height < 20) return;

            PieSeries pie = chart.Series.OfType<PieSeries>().FirstOrDefault(s => s.Visible);
            if (pie != null) DrawPie(g, chart, pie, area);
            else DrawCartesian(g, chart, area);
        }

        private static readonly Color[] Palette =
            { Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.Firebrick, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.HotPink };

        internal static Color SeriesColor(Series s, int index)
        {
            FillEffect f = s?.MainFill;
            return f != null ? f.Color : Palette[index % Palette.Length];
        }

        private static Color PointColor(Series s, int seriesIndex, int point)
        {
            if (s.Appearance.FillMode == AppearanceFillMode.LeaveUnchanged && s.Appearance.FillEffects.Count > 0)
                return s.Appearance.FillEffects[point % s.Appearance.FillEffects.Count].Color;
            if (s is PieSeries) return Palette[point % Palette.Length];
            return SeriesColor(s, seriesIndex);
        }

        private RectangleF DrawLegend(Graphics g, Legend legend, Core.Chart chart, RectangleF area)
        {
            var entries = new List<KeyValuePair<string, Color>>();
            int si = 0;
            foreach (Series s in chart.Series)
            {
                if (!s.Visible) { si++; continue; }
                if (s.Legend.Mode == SeriesLegendMode.DataPoint)
                    for (int i = 0; i < s.Values.Count; i++)
                        entries.Add(new KeyValuePair<string, Color>(FormatText(s.Legend.Format, s, i), PointColor(s, si, i)));
                else if (s.Legend.Mode != SeriesLegendMode.None)
                    entries.Add(new KeyValuePair<string, Color>(s.Name, SeriesColor(s, si)));
                si++;
            }
            if (entries.Count == 0) return area;
            Font f = legend.Header.TextProps.Font;
            float lh = f.GetHeight(g) + 4;
            var lines = new List<string>();
            if (legend.Header.Text != "") lines.Add(legend.Header.Text);
            float w = entries.Max(e => g.MeasureString(e.Key, f).Width) + lh + 12;
            w = Math.Min(Math.Max(w, lines.Concat(new[] { legend.Footer.Text }).Max(t => g.MeasureString(t, f).Width) + 8), area.Width / 3);
            float h = Math.Min(lh * (entries.Count + lines.Count + (legend.Footer.Text != "" ? 1 : 0)) + 8, area.Height);
            // The margins place the legend in percent of the area; the alignment says which side of the box sits there.
            float px = area.Left + area.Width * legend.HorizontalMargin / 100f, py = area.Top + area.Height * legend.VerticalMargin / 100f;
            float x = legend.HorzAlign == HorzAlign.Left ? px : legend.HorzAlign == HorzAlign.Center ? px - w / 2 : px - w;
            float y = legend.VertAlign == VertAlign.Top ? py : legend.VertAlign == VertAlign.Center ? py - h / 2 : py - h;
            x = Math.Max(area.Left, Math.Min(x, area.Right - w));
            y = Math.Max(area.Top, Math.Min(y, area.Bottom - h));
            var box = new RectangleF(x, y, w, h);
            using (Brush b = legend.Backplane.FillEffect.CreateBrush(box)) g.FillRectangle(b, box);
            g.DrawRectangle(Pens.Gray, box.X, box.Y, box.Width, box.Height);
            float ey = y + 4;
            using (Brush tb = new SolidBrush(legend.Header.TextProps.Color))
            {
                foreach (string t in lines) { g.DrawString(t, f, tb, new RectangleF(x + 4, ey, w - 8, lh)); ey += lh; }
                foreach (var e in entries)
                {
                    if (ey + lh > box.Bottom) break;
                    using (Brush sb = new SolidBrush(e.Value)) g.FillRectangle(sb, x + 4, ey + 2, lh - 6, lh - 6);
                    g.DrawString(e.Key, f, tb, new RectangleF(x + lh + 2, ey, w - lh - 4, lh));
                    ey += lh;
                }
                if (legend.Footer.Text != "" && ey + lh <= box.Bottom + 4) g.DrawString(legend.Footer.Text, f, tb, new RectangleF(x + 4, ey, w - 8, lh));
            }
            // The chart gives up the side of the area that the legend stands on.
            float cx = (box.Left + box.Width / 2 - area.Left) / area.Width, cy = (box.Top + box.Height / 2 - area.Top) / area.Height;
            if (cx >= 0.66f) return RectangleF.FromLTRB(area.Left, area.Top, box.Left - 6, area.Bottom);
            if (cx <= 0.34f) return RectangleF.FromLTRB(box.Right + 6, area.Top, area.Right, area.Bottom);
            if (cy <= 0.5f) return RectangleF.FromLTRB(area.Left, box.Bottom + 6, area.Right, area.Bottom);
            return RectangleF.FromLTRB(area.Left, area.Top, area.Right, box.Top - 6);
        }

        private static string FormatText(string format, Series s, int i)
        {
            string label = i < s.Labels.Count ? Convert.ToString(s.Labels[i]) : "";
            double v = s.Values.Number(i);
            double total = 0;
            for (int k = 0; k < s.Values.Count; k++) total += Math.Abs(s.Values.Number(k));
            string f = string.IsNullOrEmpty(format) ? "<value>" : format;
            string size = s is BubbleSeries b && i < b.Sizes.Count ? b.Sizes.Number(i).ToString("G6") : "";
            return f.Replace("<label>", label).Replace("<value>", v.ToString("G6")).Replace("<size>", size)
                    .Replace("<percent>", total == 0 ? "0%" : (Math.Abs(v) / total).ToString("P1"));
        }

        private void DrawPie(Graphics g, Core.Chart chart, PieSeries pie, RectangleF area)
        {
            float d = Math.Min(area.Width, area.Height) * 0.65f;
            var rect = new RectangleF(area.Left + (area.Width - d) / 2, area.Top + (area.Height - d) / 2, d, d);
            double total = 0;
            for (int i = 0; i < pie.Values.Count; i++) total += Math.Abs(pie.Values.Number(i));
            if (total <= 0) return;
            float start = pie.BeginAngle - 90f;
            using (Pen border = new Pen(Color.Black))
            using (Brush tb = new SolidBrush(Color.Black))
                for (int i = 0; i < pie.Values.Count; i++)
                {
                    float sweep = (float)(Math.Abs(pie.Values.Number(i)) / total * 360.0);
                    double mid = (start + sweep / 2) * Math.PI / 180;
                    float det = i < pie.Detachments.Count ? (float)pie.Detachments.Number(i) / 100f * d / 2 : 0;
                    var r = rect;
                    r.Offset((float)Math.Cos(mid) * det, (float)Math.Sin(mid) * det);
                    var path = new GraphicsPath();
                    if (sweep > 0) path.AddPie(r.X, r.Y, r.Width, r.Height, start, sweep);
                    using (Brush b = new SolidBrush(PointColor(pie, 0, i))) g.FillPath(b, path);
                    g.DrawPath(border, path);
                    hits.Add(new Hit { Path = path, Chart = chart, Series = pie, Index = i });
                    if (pie.DataLabels.Mode != DataLabelsMode.None && i % Math.Max(1, pie.DataLabels.DrawEvery) == 0)
                    {
                        string t = FormatText(pie.DataLabels.Format, pie, i);
                        SizeF sz = g.MeasureString(t, LabelFont);
                        float rr = d / 2 * 1.1f + det;
                        float cx = r.X + r.Width / 2 - det * (float)Math.Cos(mid) + (float)Math.Cos(mid) * rr;
                        float cy = r.Y + r.Height / 2 - det * (float)Math.Sin(mid) + (float)Math.Sin(mid) * rr;
                        g.DrawString(t, LabelFont, tb, cx - (Math.Cos(mid) < 0 ? sz.Width : 0), cy - sz.Height / 2);
                    }
                    start += sweep;
                }
        }

        /// <summary>The range of a value axis: the data's, widened to take in 0, or the scale's fixed ends.</summary>
        private static void Range(Axis axis, IEnumerable<double> values, out double min, out double max)
        {
            bool log = axis.ScaleMode == AxisScaleMode.Logarithmic;
            min = double.MaxValue; max = double.MinValue;
            foreach (double v in values)
                if (!log || v > 0) { min = Math.Min(min, v); max = Math.Max(max, v); }
            if (min == double.MaxValue) { min = log ? 1 : 0; max = log ? 10 : 1; }
            if (log) { min = Math.Pow(10, Math.Floor(Math.Log10(min))); max = Math.Pow(10, Math.Ceiling(Math.Log10(max))); }
            if (!log) { min = Math.Min(min, 0); max = Math.Max(max, 0); }
            AxisScaleValue sc = log ? axis.LogarithmicScale : (AxisScaleValue)axis.NumericScale;
            if (!sc.AutoMin) min = sc.Min;
            if (!sc.AutoMax) max = sc.Max;
            if (log) { min = Math.Max(min, 1e-9); max = Math.Max(max, min * 10); }
            if (max <= min) max = min + 1;
        }

        private static double Frac(Axis axis, double v, double min, double max)
        {
            if (axis.ScaleMode == AxisScaleMode.Logarithmic)
                return (Math.Log10(Math.Max(v, 1e-9)) - Math.Log10(min)) / (Math.Log10(max) - Math.Log10(min));
            return (v - min) / (max - min);
        }

        private void DrawCartesian(Graphics g, Core.Chart chart, RectangleF area)
        {
            Axis ax = chart.Axis(StandardAxis.PrimaryX), ay = chart.Axis(StandardAxis.PrimaryY), ay2 = chart.Axis(StandardAxis.SecondaryY);
            bool horizontal = chart.PredefinedChartStyle != PredefinedChartStyle.Vertical;
            List<Series> series = chart.Series.Where(s => s.Visible).ToList();
            int n = Math.Max(ax.Labels.Count, series.Count == 0 ? 0 : series.Max(s => s.Values.Count));

            // Stacking: a bar or area series in a stacked mode sits on the series of its kind drawn before it.
            var stacks = new Dictionary<Type, Dictionary<int, double>[]>();
            var baseOf = new Dictionary<Series, double[]>();
            var valueOf = new Dictionary<Series, double[]>();
            Func<Series, bool> isPercent = o => (o is BarSeries pb && pb.MultiBarMode == MultiBarMode.StackedPercent) || (o is AreaSeries pa && pa.MultiAreaMode == MultiAreaMode.StackedPercent);
            foreach (Series s in series)
            {
                bool stacked = (s is BarSeries b && b.MultiBarMode >= MultiBarMode.Stacked) || (s is AreaSeries a && a.MultiAreaMode != MultiAreaMode.Series);
                bool percent = series.Any(o => o.GetType() == s.GetType() && isPercent(o));
                Dictionary<int, double>[] st;
                if (!stacks.TryGetValue(s.GetType(), out st)) stacks[s.GetType()] = st = new[] { new Dictionary<int, double>(), new Dictionary<int, double>() };
                var bases = new double[s.Values.Count];
                var vals = new double[s.Values.Count];
                for (int i = 0; i < s.Values.Count; i++)
                {
                    double v = s.Values.Number(i);
                    if (percent)
                    {
                        double tot = series.Where(o => o.GetType() == s.GetType()).Sum(o => Math.Abs(o.Values.Number(i)));
                        v = tot == 0 ? 0 : v / tot * 100;
                    }
                    if (stacked)
                    {
                        double b0;
                        st[v >= 0 ? 0 : 1].TryGetValue(i, out b0);
                        bases[i] = b0;
                        st[v >= 0 ? 0 : 1][i] = b0 + v;
                    }
                    else
                    {
                        st[0][i] = Math.Max(v, 0);
                        st[1][i] = Math.Min(v, 0);
                    }
                    vals[i] = bases[i] + v;
                }
                baseOf[s] = bases; valueOf[s] = vals;
            }
            double min1, max1, min2, max2;
            Range(ay, series.Where(s => !s.OnSecondaryY || s.OnPrimaryY).SelectMany(s => valueOf[s].Concat(baseOf[s])), out min1, out max1);
            Range(ay2, series.Where(s => s.OnSecondaryY).SelectMany(s => valueOf[s].Concat(baseOf[s])), out min2, out max2);

            // X values: numeric when the x axis is scaled and the series carry X values.
            bool scaled = ax.ScaleMode != AxisScaleMode.Dimension &&
                          series.OfType<XYScatterSeries>().Any(s => s.XValues.Count > 0);
            double xmin = 0, xmax = 1;
            if (scaled)
            {
                var xs = series.OfType<XYScatterSeries>().SelectMany(s => s.XValues.Items.Select((o, i) => s.XValues.Number(i))).ToList();
                xmin = xs.Min(); xmax = xs.Max();
                AxisScaleValue sc = ax.ScaleMode == AxisScaleMode.DateTime ? ax.DateTimeScale : ax.ScaleMode == AxisScaleMode.Logarithmic ? (AxisScaleValue)ax.LogarithmicScale : ax.NumericScale;
                if (!sc.AutoMin) xmin = sc.Min;
                if (!sc.AutoMax) xmax = sc.Max;
                if (ax.ScaleMode == AxisScaleMode.Logarithmic) { xmin = Math.Max(xmin, 1e-9); xmax = Math.Max(xmax, xmin * 10); }
                if (xmax <= xmin) xmax = xmin + 1;
            }

            Font tf = ay.Text.Font;
            float th = tf.GetHeight(g);
            float leftPad = 60 + (ay.Title != "" ? th + 4 : 0);
            float rightPad = series.Any(s => s.OnSecondaryY) ? 60 + (ay2.Title != "" ? th + 4 : 0) : 12;
            float bottomPad = th * (ax.StaggerTexts ? ax.StaggerLevels : 1) + 10 + (ax.Title != "" ? th + 4 : 0);
            if (ax.Text.Orientation != 0)
                bottomPad += Math.Min(area.Height / 3, ax.Labels.Concat(new[] { scaled ? ax.ValueFormatting.FormatValue(xmax, ax.ScaleMode) : "" })
                    .Max(l => g.MeasureString(l, ax.Text.Font).Width)) * (float)Math.Abs(Math.Sin(ax.Text.Orientation * Math.PI / 180));
            if (horizontal) { leftPad = Math.Max(bottomPad, 60); bottomPad = th + 20; }
            var plot = RectangleF.FromLTRB(area.Left + leftPad, area.Top + 6, area.Right - rightPad, area.Bottom - bottomPad);
            if (plot.Width < 10 || plot.Height < 10) return;

            // (category fraction, value fraction) to a point of the plot.
            Func<double, double, PointF> P = (cf, vf) => horizontal
                ? new PointF(plot.Left + (float)(vf * plot.Width), plot.Bottom - (float)(cf * plot.Height))
                : new PointF(plot.Left + (float)(cf * plot.Width), plot.Bottom - (float)(vf * plot.Height));

            ChartWall back = chart.Walls.FirstOrDefault(w => w.Type == ChartWallType.Back);
            if (back != null && back.Visible)
                using (Brush b = back.FillEffect.CreateBrush(plot)) g.FillRectangle(b, plot);

            using (Brush tb = new SolidBrush(ay.Text.Color))
            {
                // Value axes with their ticks and grid lines.
                foreach (var pair in new[] { Tuple.Create(ay, min1, max1, false), Tuple.Create(ay2, min2, max2, true) })
                {
                    Axis a = pair.Item1;
                    if (!a.Visible || (pair.Item4 && !series.Any(s => s.OnSecondaryY))) continue;
                    int ticks = Math.Max(2, Math.Min(a.NumericScale.MaxTickCount, 10));
                    for (int k = 0; k <= ticks; k++)
                    {
                        double v = a.ScaleMode == AxisScaleMode.Logarithmic
                            ? Math.Pow(10, Math.Log10(pair.Item2) + k * (Math.Log10(pair.Item3) - Math.Log10(pair.Item2)) / ticks)
                            : pair.Item2 + k * (pair.Item3 - pair.Item2) / ticks;
                        double vf = (double)k / ticks;
                        PointF p0 = P(pair.Item4 ? 1 : 0, vf);
                        if (a.MajorGridWalls.Count > 0)
                            using (Pen gp = new Pen(Color.LightGray)) { PointF p1 = P(pair.Item4 ? 0 : 1, vf); g.DrawLine(gp, p0, p1); }
                        string s = a.ValueFormatting.FormatValue(v, AxisScaleMode.Numeric);
                        SizeF sz = g.MeasureString(s, a.Text.Font);
                        if (horizontal) g.DrawString(s, a.Text.Font, tb, p0.X - sz.Width / 2, pair.Item4 ? plot.Top - sz.Height - 2 : plot.Bottom + 2);
                        else g.DrawString(s, a.Text.Font, tb, pair.Item4 ? p0.X + 4 : p0.X - sz.Width - 4, p0.Y - sz.Height / 2);
                    }
                    if (a.Title != "")
                    {
                        var st = g.Save();
                        float x = pair.Item4 ? plot.Right + 58 : plot.Left - leftPad + 2;
                        if (horizontal) g.DrawString(a.Title, a.TitleText.Font, tb, plot.Left + plot.Width / 2, area.Bottom - th, new StringFormat { Alignment = StringAlignment.Center });
                        else
                        {
                            g.TranslateTransform(x, plot.Top + plot.Height / 2);
                            g.RotateTransform(-90);
                            g.DrawString(a.Title, a.TitleText.Font, tb, 0, 0, new StringFormat { Alignment = StringAlignment.Center });
                        }
                        g.Restore(st);
                    }
                    axisHits.Add(new KeyValuePair<RectangleF, Axis>(horizontal ? RectangleF.FromLTRB(plot.Left, plot.Bottom, plot.Right, plot.Bottom + 20)
                        : pair.Item4 ? RectangleF.FromLTRB(plot.Right, plot.Top, plot.Right + 50, plot.Bottom) : RectangleF.FromLTRB(plot.Left - 50, plot.Top, plot.Left, plot.Bottom), a));
                }

                // Category axis labels.
                Func<int, double> catFrac = i => n == 0 ? 0.5 : (i + 0.5) / n;
                Func<XYScatterSeries, int, double> xFrac = (s, i) => scaled && s != null && i < s.XValues.Count
                    ? Frac(ax, s.XValues.Number(i), xmin, xmax) : catFrac(i);
                if (ax.Visible)
                {
                    using (Pen ap = new Pen(Color.Gray)) { g.DrawLine(ap, P(0, 0), P(1, 0)); g.DrawLine(ap, P(0, 0), P(0, 1)); }
                    if (scaled)
                    {
                        for (int k = 0; k <= 5; k++)
                        {
                            double v = xmin + k * (xmax - xmin) / 5;
                            DrawAxisText(g, ax, ax.ValueFormatting.FormatValue(v, ax.ScaleMode), P(k / 5.0, 0), horizontal, 0, tb);
                        }
                    }
                    else
                    {
                        int every = Math.Max(1, ax.DimensionScale.NumberOfDataPointsBetweenLabels);
                        List<string> labels = ax.Labels.Count > 0 ? ax.Labels : (series.Count > 0 ? series[0].Labels.Items.Select(o => Convert.ToString(o)).ToList() : new List<string>());
                        for (int i = 0; i < labels.Count; i += every)
                            DrawAxisText(g, ax, labels[i], P(catFrac(i), 0), horizontal, ax.StaggerTexts ? (i / every) % Math.Max(1, ax.StaggerLevels) : 0, tb);
                    }
                    if (ax.Title != "")
                    {
                        if (horizontal)
                        {
                            var st = g.Save();
                            g.TranslateTransform(area.Left + 2, plot.Top + plot.Height / 2);
                            g.RotateTransform(-90);
                            g.DrawString(ax.Title, ax.TitleText.Font, tb, 0, 0, new StringFormat { Alignment = StringAlignment.Center });
                            g.Restore(st);
                        }
                        else g.DrawString(ax.Title, ax.TitleText.Font, tb, plot.Left + plot.Width / 2, area.Bottom - th - 2, new StringFormat { Alignment = StringAlignment.Center });
                    }
                    axisHits.Add(new KeyValuePair<RectangleF, Axis>(horizontal ? RectangleF.FromLTRB(plot.Left - 50, plot.Top, plot.Left, plot.Bottom) : RectangleF.FromLTRB(plot.Left, plot.Bottom, plot.Right, plot.Bottom + 30), ax));
                }

                // Series. Bars of non-stacked series stand side by side in each category.
                var slotOf = new Dictionary<BarSeries, int>();
                int slots = 0;
                foreach (BarSeries b in series.OfType<BarSeries>())
                    slotOf[b] = b.MultiBarMode >= MultiBarMode.Stacked && slots > 0 ? slots - 1 : slots++;
                slots = Math.Max(1, slots);
                int si = -1;
                foreach (Series s in series)
                {
                    si++;
                    bool second = s.OnSecondaryY && !s.OnPrimaryY;
                    Axis va = second ? ay2 : ay;
                    double vmin = second ? min2 : min1, vmax = second ? max2 : max1;
                    Func<double, double> vf = v => Math.Max(0, Math.Min(1, Frac(va, v, vmin, vmax)));
                    double zero = va.ScaleMode == AxisScaleMode.Logarithmic ? vmin : 0;
                    Color col = SeriesColor(s, si);
                    double[] vals = valueOf[s], bases = baseOf[s];
                    var xy = s as XYScatterSeries;
                    var pts = new PointF[vals.Length];
                    for (int i = 0; i < vals.Length; i++) pts[i] = P(xFrac(xy, i), vf(vals[i]));

                    if (s is BarSeries bar)
                    {
                        int slot = slotOf[bar];
                        double cw = 1.0 / Math.Max(1, n) * bar.WidthPercent / 100.0;
                        for (int i = 0; i < vals.Length; i++)
                        {
                            double c0 = xFrac(xy, i) - cw / 2 + cw * slot / slots, c1 = c0 + cw / slots;
                            double b0 = bases[i] == 0 ? zero : bases[i];
                            PointF a = P(c0, vf(b0)), b = P(c1, vf(vals[i]));
                            var r = RectangleF.FromLTRB(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y));
                            var path = new GraphicsPath();
                            path.AddRectangle(r);
                            if (s.Shadow) using (Brush sh = new SolidBrush(Color.FromArgb(60, Color.Black))) g.FillRectangle(sh, r.X + 3, r.Y + 3, r.Width, r.Height);
                            using (Brush br = s.Appearance.FillMode == AppearanceFillMode.LeaveUnchanged ? new SolidBrush(PointColor(s, si, i)) : bar.BarFillEffect.CreateBrush(r)) g.FillPath(br, path);
                            if (bar.BarBorder.Width > 0) using (Pen bp = bar.BarBorder.CreatePen()) g.DrawPath(bp, path);
                            hits.Add(new Hit { Path = path, Chart = chart, Series = s, Index = i });
                            pts[i] = horizontal ? new PointF(b.X, r.Top + r.Height / 2) : new PointF(r.Left + r.Width / 2, b.Y);
                        }
                    }
                    else if (s is AreaSeries area2 && pts.Length > 0)
                    {
                        var poly = new List<PointF>(pts);
                        for (int i = pts.Length - 1; i >= 0; i--) poly.Add(P(xFrac(xy, i), vf(bases[i] == 0 ? zero : bases[i])));
                        using (Brush br = new SolidBrush(Color.FromArgb(200, area2.AreaFillEffect.Color))) g.FillPolygon(br, poly.ToArray());
                        if (area2.AreaBorder.Width > 0 && pts.Length > 1) using (Pen bp = area2.AreaBorder.CreatePen()) g.DrawLines(bp, pts);
                        AddPointHits(chart, s, pts, 6);
                    }
                    else if (s is LineSeries line && pts.Length > 0)
                    {
                        using (Pen lp = new Pen(line.LineBorder.Color, Math.Max(1, line.LineBorder.Width)))
                        {
                            if (pts.Length > 1)
                            {
                                if (line.LineStyle == LineSeriesStyle.Steps)
                                {
                                    var st = new List<PointF> { pts[0] };
                                    for (int i = 1; i < pts.Length; i++) { st.Add(new PointF(pts[i].X, pts[i - 1].Y)); st.Add(pts[i]); }
                                    g.DrawLines(lp, st.ToArray());
                                }
                                else g.DrawLines(lp, pts);
                            }
                        }
                        if (line.Markers.Visible) DrawMarkers(g, pts, line.Markers.Width * 2 + 2, line.Markers.FillEffect.Color, line.Markers.Border);
                        AddPointHits(chart, s, pts, 6);
                    }
                    else if (s is BubbleSeries bub)
                    {
                        double smax = 0;
                        for (int i = 0; i < bub.Sizes.Count; i++) smax = Math.Max(smax, Math.Abs(bub.Sizes.Number(i)));
                        float dim = Math.Min(plot.Width, plot.Height);
                        for (int i = 0; i < pts.Length; i++)
                        {
                            double sz = smax == 0 ? 0 : Math.Abs(bub.Sizes.Number(i)) / smax;
                            float d = (float)((bub.MinSize + (bub.MaxSize - bub.MinSize) * sz) / 100.0 * dim) * 2;
                            var path = new GraphicsPath();
                            path.AddEllipse(pts[i].X - d / 2, pts[i].Y - d / 2, d, d);
                            using (Brush br = new SolidBrush(Color.FromArgb(200, bub.BubbleFillEffect.Color))) g.FillPath(br, path);
                            using (Pen bp = bub.BubbleBorder.CreatePen()) g.DrawPath(bp, path);
                            hits.Add(new Hit { Path = path, Chart = chart, Series = s, Index = i });
                        }
                    }
                    else if (s is PointSeries ps)
                    {
                        DrawMarkers(g, pts, Math.Max(4, ps.Size * 2 + 2), ps.PointFillEffect.Color, ps.PointBorder);
                        AddPointHits(chart, s, pts, Math.Max(4, ps.Size * 2 + 2));
                    }

                    if (s.DataLabels.Mode != DataLabelsMode.None)
                    {
                        int every = Math.Max(1, s.DataLabels.DrawEvery);
                        using (Brush lb = new SolidBrush(Color.Black))
                            for (int i = 0; i < pts.Length; i += every)
                            {
                                string t = FormatText(s.DataLabels.Format, s, i);
                                SizeF sz = g.MeasureString(t, LabelFont);
                                float y = s.DataLabels.VertAlign == VertAlign.Top ? pts[i].Y - sz.Height - 2 : s.DataLabels.VertAlign == VertAlign.Bottom ? pts[i].Y + 2 : pts[i].Y - sz.Height / 2;
                                g.DrawString(t, LabelFont, lb, pts[i].X - sz.Width / 2, y);
                            }
                    }
                }
            }
        }

        private void AddPointHits(Core.Chart chart, Series s, PointF[] pts, float size)
        {
            for (int i = 0; i < pts.Length; i++)
            {
                var path = new GraphicsPath();
                path.AddEllipse(pts[i].X - size / 2, pts[i].Y - size / 2, size, size);
                hits.Add(new Hit { Path = path, Chart = chart, Series = s, Index = i });
            }
        }

        private static void DrawMarkers(Graphics g, PointF[] pts, float size, Color fill, LineProperties border)
        {
            using (Brush b = new SolidBrush(fill))
            using (Pen p = border.CreatePen())
                foreach (PointF pt in pts)
                {
                    g.FillEllipse(b, pt.X - size / 2, pt.Y - size / 2, size, size);
                    g.DrawEllipse(p, pt.X - size / 2, pt.Y - size / 2, size, size);
                }
        }

        private static void DrawAxisText(Graphics g, Axis ax, string text, PointF at, bool horizontal, int level, Brush b)
        {
            Font f = ax.Text.Font;
            SizeF sz = g.MeasureString(text, f);
            var st = g.Save();
            if (horizontal)
            {
                g.DrawString(text, f, b, at.X - sz.Width - 4, at.Y - sz.Height / 2);
            }
            else if (ax.Text.Orientation == 0)
            {
                g.DrawString(text, f, b, at.X - sz.Width / 2, at.Y + 3 + level * sz.Height);
            }
            else
            {
                g.TranslateTransform(at.X, at.Y + 3);
                g.RotateTransform(ax.Text.Orientation <= 180 ? ax.Text.Orientation : ax.Text.Orientation - 360);
                g.DrawString(text, f, b, ax.Text.Orientation <= 180 ? 0 : -sz.Width, -sz.Height / 2);
            }
            g.Restore(st);
        }
    }
}
