// Stand-in for the Xceed grid library: printing a grid (Xceed.Grid) and exporting it to an Excel XML
// spreadsheet (Xceed.Grid.Exporting). Both write the columns and rows as the grid shows them.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.Xml;
using Xceed.Grid.Collections;

namespace Xceed.Grid
{
    /// <summary>Prints the grid's visible columns and rows as a table, page after page.</summary>
    public class GridPrintDocument : PrintDocument
    {
        readonly GridControl grid;
        List<Row> rows;
        int next, page;

        public GridPrintDocument(GridControl gridControl) { grid = gridControl; }
        public GridControl GridControl => grid;

        protected override void OnBeginPrint(PrintEventArgs e)
        {
            base.OnBeginPrint(e);
            rows = grid.PrintedRows();
            next = 0;
            page = 0;
        }

        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            var cols = new List<Column>();
            for (int i = 0; i < grid.Columns.DisplayableColumnCount; i++) cols.Add(grid.Columns.GetColumnAtDisplayableIndex(i));
            var s = PrinterSettings;
            bool somePages = s.PrintRange == PrintRange.SomePages;
            while (true)
            {
                page++;
                bool draw = !somePages || (page >= s.FromPage && page <= s.ToPage);
                next = PrintOnePage(draw ? e.Graphics : null, e.MarginBounds, cols);
                if (draw || next >= rows.Count || (somePages && page >= s.ToPage)) break;
            }
            e.HasMorePages = next < rows.Count && !(somePages && page >= s.ToPage);
        }

        // Lays out one page from row 'next'; draws it when g is given. Returns the first row of the next page.
        int PrintOnePage(Graphics g, Rectangle bounds, List<Column> cols)
        {
            var font = grid.Font;
            var bold = new Font(font, FontStyle.Bold);
            int total = 0;
            foreach (var c in cols) total += c.Width;
            float scale = total > bounds.Width && total > 0 ? (float)bounds.Width / total : 1f;
            int lineH = (int)Math.Ceiling(font.GetHeight(100)) + 6;
            float y = bounds.Top;
            DrawLine(g, bounds.Left, ref y, lineH, scale, cols, c => c.Title, bold, Color.LightGray);
            int i = next;
            while (i < rows.Count && (y + lineH <= bounds.Bottom || i == next))
            {
                var row = rows[i];
                if (row is CellRow cr && !(row is GroupManagerRow))
                    DrawLine(g, bounds.Left, ref y, lineH, scale, cols, c => cr.Cells[c]?.GetDisplayText() ?? "", font, Color.Empty);
                else
                    DrawLine(g, bounds.Left, ref y, lineH, scale, cols.GetRange(0, Math.Min(1, cols.Count)), c => row.DisplayText ?? "", bold, Color.Empty, total * scale);
                i++;
            }
            bold.Dispose();
            return i;
        }

        static void DrawLine(Graphics g, float x, ref float y, int h, float scale, List<Column> cols, Func<Column, string> text, Font font, Color back, float fullWidth = 0)
        {
            if (g != null)
                foreach (var c in cols)
                {
                    float w = fullWidth > 0 ? fullWidth : c.Width * scale;
                    var r = new RectangleF(x, y, w, h);
                    if (!back.IsEmpty) using (var b = new SolidBrush(back)) g.FillRectangle(b, r);
                    g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height);
                    using (var sf = new StringFormat { Trimming = StringTrimming.EllipsisCharacter, FormatFlags = StringFormatFlags.NoWrap, LineAlignment = StringAlignment.Center })
                        g.DrawString(text(c), font, Brushes.Black, new RectangleF(r.X + 2, r.Y, r.Width - 4, r.Height), sf);
                    x += w;
                }
            y += h;
        }
    }

    public partial class GridControl
    {
        /// <summary>The rows as the grid shows them, without the column header rows.</summary>
        internal List<Row> PrintedRows()
        {
            EnsureGroups();
            return ShownRows();
        }
    }
}

namespace Xceed.Grid.Exporting
{
    /// <summary>Writes the grid to an Excel XML spreadsheet (SpreadsheetML), one worksheet.</summary>
    public class ExcelExporter
    {
        public bool IncludeGridStyles { get; set; }
        public bool IncludeColumnHeaders { get; set; } = true;

        public void Export(GridControl grid, string fileName)
        {
            var cols = new List<Column>();
            for (int i = 0; i < grid.Columns.DisplayableColumnCount; i++) cols.Add(grid.Columns.GetColumnAtDisplayableIndex(i));
            const string ss = "urn:schemas-microsoft-com:office:spreadsheet";
            using (var w = XmlWriter.Create(fileName, new XmlWriterSettings { Indent = true }))
            {
                w.WriteProcessingInstruction("mso-application", "progid=\"Excel.Sheet\"");
                w.WriteStartElement("", "Workbook", ss);
                w.WriteAttributeString("xmlns", "ss", null, ss);
                if (IncludeGridStyles)
                {
                    w.WriteStartElement("", "Styles", ss);
                    w.WriteStartElement("", "Style", ss); w.WriteAttributeString("ss", "ID", ss, "header");
                    w.WriteStartElement("", "Font", ss); w.WriteAttributeString("ss", "Bold", ss, "1"); w.WriteEndElement();
                    w.WriteEndElement();
                    w.WriteEndElement();
                }
                w.WriteStartElement("", "Worksheet", ss);
                w.WriteAttributeString("ss", "Name", ss, "Sheet1");
                w.WriteStartElement("", "Table", ss);
                foreach (var c in cols) { w.WriteStartElement("", "Column", ss); w.WriteAttributeString("ss", "Width", ss, (c.Width * 0.75).ToString(System.Globalization.CultureInfo.InvariantCulture)); w.WriteEndElement(); }
                if (IncludeColumnHeaders)
                {
                    w.WriteStartElement("", "Row", ss);
                    foreach (var c in cols) WriteCell(w, ss, c.Title, IncludeGridStyles ? "header" : null);
                    w.WriteEndElement();
                }
                foreach (DataRow r in grid.GetSortedDataRows(true))
                {
                    if (!r.Visible) continue;
                    w.WriteStartElement("", "Row", ss);
                    foreach (var c in cols) WriteCell(w, ss, r.Cells[c]?.Value, null);
                    w.WriteEndElement();
                }
                w.WriteEndElement();
                w.WriteEndElement();
                w.WriteEndElement();
            }
        }

        static void WriteCell(XmlWriter w, string ss, object v, string style)
        {
            w.WriteStartElement("", "Cell", ss);
            if (style != null) w.WriteAttributeString("ss", "StyleID", ss, style);
            if (v != null && !(v is DBNull))
            {
                w.WriteStartElement("", "Data", ss);
                string type = "String", text;
                var inv = System.Globalization.CultureInfo.InvariantCulture;
                switch (v)
                {
                    case DateTime d: type = "DateTime"; text = d.ToString("yyyy-MM-ddTHH:mm:ss.fff", inv); break;
                    case bool b: type = "Boolean"; text = b ? "1" : "0"; break;
                    case byte _: case short _: case int _: case long _: case float _: case double _: case decimal _:
                        type = "Number"; text = Convert.ToString(v, inv); break;
                    default: text = Convert.ToString(v); break;
                }
                w.WriteAttributeString("ss", "Type", ss, type);
                w.WriteString(text);
                w.WriteEndElement();
            }
            w.WriteEndElement();
        }
    }
}
