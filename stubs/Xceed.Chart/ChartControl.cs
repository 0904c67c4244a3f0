// Stand-in for the Xceed Chart library (Xceed.Chart): the chart control, its toolbar, image export, printing and state files.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Windows.Forms;
using Xceed.Chart.Core;
using Xceed.Chart.Standard;

namespace Xceed.Chart
{
    /// <summary>
    /// The key is only stored and never checked in this stub, unlike Xceed Chart, which checks its
    /// license key.
    /// </summary>
    public static class Licenser
    {
        public static string LicenseKey { get; set; } = "";
    }

    /// <summary>Shows the charts of its collections, drawn by ChartRenderer.</summary>
    public class ChartControl : Control
    {
        private Background background = new Background();
        private ChartCollection charts = ChartCollection.WithOneChart();
        private InteractivityOperationsCollection interactivity = new InteractivityOperationsCollection();
        private ChartLabelCollection labels = new ChartLabelCollection();
        private LegendCollection legends = LegendCollection.WithOneLegend();
        private Settings settings = new Settings();
        private WatermarkCollection watermarks = new WatermarkCollection();

        public ChartControl()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            State = new ChartState(this);
            ImageExport = new ImageExport(this);
            PrintManager = new PrintManager(this);
        }

        // A value the form's resources do not hold leaves the collection as it was.
        public Background Background { get => background; set { if (value != null) background = value; } }
        public ChartCollection Charts { get => charts; set { if (value != null) charts = value; } }
        public InteractivityOperationsCollection InteractivityOperations { get => interactivity; set { if (value != null) interactivity = value; } }
        public ChartLabelCollection Labels { get => labels; set { if (value != null) labels = value; } }
        public LegendCollection Legends { get => legends; set { if (value != null) legends = value; } }
        public Settings Settings { get => settings; set { if (value != null) settings = value; } }
        public WatermarkCollection Watermarks { get => watermarks; set { if (value != null) watermarks = value; } }

        public ChartState State { get; }
        public ImageExport ImageExport { get; }
        public PrintManager PrintManager { get; }

        private readonly ChartRenderer renderer = new ChartRenderer();

        public HitTestResult HitTest(int x, int y) => renderer.HitTest(x, y);

        /// <summary>Shows the first chart's settings in a property grid, then redraws.</summary>
        public void ShowEditor()
        {
            using (var f = new Form { Text = "Chart Editor", Width = 500, Height = 600, StartPosition = FormStartPosition.CenterParent })
            {
                f.Controls.Add(new PropertyGrid { Dock = DockStyle.Fill, SelectedObject = Charts.Count > 0 ? (object)Charts[0] : this });
                f.ShowDialog(FindForm());
            }
            Invalidate();
        }

        internal void Draw(Graphics g, Rectangle bounds) => renderer.Draw(this, g, bounds);

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Draw(e.Graphics, ClientRectangle);
        }
    }

    /// <summary>Saves and loads the settings and data of a chart control (the .xcf files).</summary>
    public class ChartState
    {
        private readonly ChartControl owner;
        internal ChartState(ChartControl owner) { this.owner = owner; }

        public void SaveToFile(string fileName) { System.IO.File.WriteAllText(fileName, SaveStateToXml()); }

        public void LoadFromFile(string fileName) { LoadStateFromXml(System.IO.File.ReadAllText(fileName)); }

        public string SaveStateToXml() => StateSerializer.Save(owner);

        internal void LoadStateFromXml(string xml)
        {
            StateSerializer.Load(owner, xml);
            owner.Invalidate();
        }
    }

    /// <summary>Writes the chart's drawing to an image file.</summary>
    public class ImageExport : Core.ImageExport
    {
        internal ImageExport(ChartControl owner) : base(owner) { }
    }

    /// <summary>Prints the chart's drawing, scaled to the page.</summary>
    public class PrintManager
    {
        private readonly ChartControl owner;
        internal PrintManager(ChartControl owner) { this.owner = owner; }

        internal PrintDocument CreateDocument()
        {
            var doc = new PrintDocument { DocumentName = "Chart" };
            doc.PrintPage += (s, e) =>
            {
                Rectangle m = e.MarginBounds;
                Size sz = owner.Width > 0 && owner.Height > 0 ? owner.Size : new Size(800, 600);
                double scale = Math.Min(m.Width / (double)sz.Width, m.Height / (double)sz.Height);
                var r = new Rectangle(m.X, m.Y, (int)(sz.Width * scale), (int)(sz.Height * scale));
                owner.Draw(e.Graphics, r);
                e.HasMorePages = false;
            };
            return doc;
        }

        /// <summary>Asks for a printer, then prints.</summary>
        public void ShowDialog()
        {
            using (var doc = CreateDocument())
            using (var d = new PrintDialog { Document = doc, UseEXDialog = true })
            {
                if (d.ShowDialog() == DialogResult.OK) doc.Print();
            }
        }
    }

    public enum ChartToolbarButtons
    {
        Open = 0, Save = 1, Print = 2, PrintPreview = 3, Export = 4, Copy = 5, Separator = 6,
        ChartType = 7, ChartStyle = 8, Toggle3D = 9, Legend = 10, Walls = 11, Axes = 12, Labels = 13,
        Background = 14, Lighting = 15, Rotate = 16, Elevate = 17, Zoom = 18, Offset = 19, Smooth = 20,
        Trackball = 21, Tooltips = 22, Cursor = 23, ZoomIn = 24, ZoomOut = 25, MoveLeft = 26, MoveRight = 27,
        MoveUp = 28, MoveDown = 29, RotateLeft = 30, RotateRight = 31, ElevateUp = 32, ElevateDown = 33, Editor = 34
    }

    /// <summary>A toolbar for the chart control: refresh, copy, save as image and print.</summary>
    public class ChartToolbarControl : ToolStrip
    {
        private ChartControl chart;
        public ChartToolbarControl()
        {
            GripStyle = ToolStripGripStyle.Hidden;
            Items.Add(new ToolStripButton("Refresh", null, (s, e) => chart?.Invalidate()));
            Items.Add(new ToolStripButton("Copy", null, (s, e) => Copy()));
            Items.Add(new ToolStripButton("Save Image", null, (s, e) => chart?.ImageExport.ShowDialog()));
            Items.Add(new ToolStripButton("Print", null, (s, e) => chart?.PrintManager.ShowDialog()));
        }

        /// <summary>
        /// The list and the step properties below are only stored; the toolbar keeps its four fixed
        /// buttons, unlike Xceed Chart, whose toolbar takes its buttons from this list.
        /// </summary>
        public List<ChartToolbarButtons> ButtonsConfig { get; } = new List<ChartToolbarButtons>();
        public ChartControl ChartControl { get => chart; set => chart = value; }
        public float ChartSizeStep { get; set; }
        public float ElevationStep { get; set; }
        public float OffsetStep { get; set; }
        public float RotationStep { get; set; }
        public float ZoomStep { get; set; }

        private void Copy()
        {
            if (chart == null) return;
            using (var bmp = chart.ImageExport.CreateBitmap(chart.Size))
                Clipboard.SetImage(bmp);
        }
    }
}
