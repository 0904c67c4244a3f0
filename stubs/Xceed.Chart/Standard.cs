// Stand-in for the Xceed Chart library (Xceed.Chart.Standard): fills, lines, labels, background and watermarks.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Xceed.Chart.Standard
{
    public enum FillEffectType { Solid, Gradient }

    /// <summary>A fill: a colour, or a gradient between two colours.</summary>
    public class FillEffect
    {
        public FillEffect() { }
        public FillEffect(Color color) { Color = color; }
        public FillEffectType Type { get; set; } = FillEffectType.Solid;
        public Color Color { get; set; } = Color.SteelBlue;
        public Color EndColor { get; set; } = Color.White;
        public void SetSolidColor(Color color) { Type = FillEffectType.Solid; Color = color; }
        public void SetTransparencyPercent(int percent)
        {
            int a = 255 - (int)(Math.Max(0, Math.Min(100, percent)) * 2.55);
            Color = Color.FromArgb(a, Color);
            EndColor = Color.FromArgb(a, EndColor);
        }

        public Brush CreateBrush(RectangleF r)
        {
            if (Type == FillEffectType.Gradient && r.Width > 0 && r.Height > 0)
                return new System.Drawing.Drawing2D.LinearGradientBrush(r, Color, EndColor, 90f);
            return new SolidBrush(Color);
        }

        /// <summary>Lets the user pick the fill colour; true when a colour was chosen.</summary>
        public bool ShowEditor()
        {
            using (var d = new ColorDialog { Color = Color })
            {
                if (d.ShowDialog() != DialogResult.OK) return false;
                SetSolidColor(d.Color);
                return true;
            }
        }
    }

    /// <summary>The pen of a line or border.</summary>
    public class LineProperties
    {
        public LineProperties() { }
        public LineProperties(int width, Color color) { Width = width; Color = color; }
        public int Width { get; set; } = 1;
        public Color Color { get; set; } = Color.Black;
        public System.Drawing.Drawing2D.DashStyle Pattern { get; set; } = System.Drawing.Drawing2D.DashStyle.Solid;

        public Pen CreatePen()
        {
            return new Pen(Color, Math.Max(1, Width)) { DashStyle = Pattern };
        }

        /// <summary>Lets the user pick the line colour; true when a colour was chosen.</summary>
        public bool ShowEditor()
        {
            using (var d = new ColorDialog { Color = Color })
            {
                if (d.ShowDialog() != DialogResult.OK) return false;
                Color = d.Color;
                return true;
            }
        }
    }

    public class Backplane
    {
        public bool Visible { get; set; } = true;
        public FillEffect FillEffect { get; set; } = new FillEffect(Color.White);
    }

    /// <summary>Font, colour and layout of a text.</summary>
    public class TextProperties
    {
        public Font Font { get; set; } = new Font(FontFamily.GenericSansSerif, 9f);
        public Color Color { get; set; } = Color.Black;
        public float Orientation { get; set; }
        public int TabSizeInSpaces { get; set; } = 4;
        public Backplane Backplane { get; set; } = new Backplane();
        public FillEffect FillEffect { get; set; } = new FillEffect(Color.Black);

        /// <summary>Lets the user pick the font and colour; true when one was chosen.</summary>
        public bool ShowEditor()
        {
            using (var d = new FontDialog { Font = Font, Color = Color, ShowColor = true })
            {
                if (d.ShowDialog() != DialogResult.OK) return false;
                Font = d.Font;
                Color = d.Color;
                return true;
            }
        }
    }

    /// <summary>A header or footer text of the chart.</summary>
    public class ChartLabel
    {
        public ChartLabel() { }
        public ChartLabel(string text) { Text = text; }
        public string Text { get; set; } = "";
        public float HorizontalMargin { get; set; } = 50f;
        /// <summary>Percent of the control's height where the text is centred.</summary>
        public float VerticalMargin { get; set; } = 5f;
        public TextProperties TextProps { get; set; } = new TextProperties();
        public bool Visible { get; set; } = true;
    }

    public class ChartLabelCollection : List<ChartLabel>
    {
        public ChartLabel AddHeader(string text)
        {
            var l = new ChartLabel(text) { VerticalMargin = 3f };
            l.TextProps.Font = new Font(FontFamily.GenericSansSerif, 12f, FontStyle.Bold);
            Add(l);
            return l;
        }

        public ChartLabel AddFooter(string text)
        {
            var l = new ChartLabel(text) { VerticalMargin = 97f };
            Add(l);
            return l;
        }

        public void RemoveAsReferense(ChartLabel label) { Remove(label); }
    }

    public class Background
    {
        public FillEffect FillEffect { get; set; } = new FillEffect(Color.White);
        public LineProperties Border { get; set; } = new LineProperties(0, Color.Gray);
    }

    /// <summary>A text or picture drawn over the chart.</summary>
    public class Watermark
    {
        public string Text { get; set; } = "";
        public string FileName { get; set; } = "";
        public PointF Position { get; set; }
    }

    public class WatermarkCollection : List<Watermark> { }
}
