// Stand-in for the Xceed Chart library (Xceed.Chart.Standard): fills, lines, labels, background and watermarks.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Xceed.Chart.Standard
{
    /// <summary>A fill colour.</summary>
    public class FillEffect
    {
        public FillEffect() { }
        public FillEffect(Color color) { Color = color; }
        public Color Color { get; set; } = Color.SteelBlue;

        public void SetTransparencyPercent(int percent)
        {
            Color = Color.FromArgb(255 - (int)(Math.Max(0, Math.Min(100, percent)) * 2.55), Color);
        }

        internal Brush CreateBrush(RectangleF r) => new SolidBrush(Color);

        /// <summary>Lets the user pick the fill colour; true when a colour was chosen.</summary>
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

    /// <summary>The pen of a line or border.</summary>
    public class LineProperties
    {
        public LineProperties() { }
        public LineProperties(int width, Color color) { Width = width; Color = color; }
        public int Width { get; set; } = 1;
        public Color Color { get; set; } = Color.Black;

        internal Pen CreatePen() => new Pen(Color, Math.Max(1, Width));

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
