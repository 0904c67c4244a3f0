// Stand-in for the Xceed grid library's report window (Xceed.Grid.Reporting.GenerateReportForm):
// a grid's rows printed or previewed as a report, under a title, with a report style picked from
// the style files of a folder (named only; the stand-in's report has one layout, the grid's own).
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;

namespace Xceed.Grid.Reporting
{
    public class GenerateReportForm : Form
    {
        readonly GridControl grid;
        readonly ComboBox styles = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Left = 90, Top = 12, Width = 260 };
        readonly TextBox title = new TextBox { Left = 90, Top = 42, Width = 260 };

        public GenerateReportForm(GridControl gridControl, string reportStyleDirectory)
        {
            grid = gridControl;
            Text = "Generate Report";
            ClientSize = new Size(364, 112);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = false;
            StartPosition = FormStartPosition.CenterParent;
            Controls.Add(new Label { Text = "Style:", Left = 8, Top = 15, Width = 80 });
            Controls.Add(new Label { Text = "Title:", Left = 8, Top = 45, Width = 80 });
            Controls.Add(styles);
            Controls.Add(title);
            styles.Items.Add("(Grid layout)");
            if (Directory.Exists(reportStyleDirectory ?? ""))
                foreach (string f in Directory.GetFiles(reportStyleDirectory)) styles.Items.Add(Path.GetFileNameWithoutExtension(f));
            styles.SelectedIndex = 0;
            title.Text = gridControl.FindForm()?.Text ?? "";
            AddButton("Preview", 118, (s, e) => { using (var d = new PrintPreviewDialog { Document = Document() }) d.ShowDialog(this); });
            AddButton("Print", 199, (s, e) => { using (var d = new PrintDialog { Document = Document() }) if (d.ShowDialog(this) == DialogResult.OK) d.Document.Print(); });
            CancelButton = AddButton("Close", 280, (s, e) => Close());
        }

        Button AddButton(string text, int left, EventHandler click)
        {
            var b = new Button { Text = text, Left = left, Top = 78, Width = 75 };
            b.Click += click;
            Controls.Add(b);
            return b;
        }

        // The grid's print document, with the title at the top of each page.
        PrintDocument Document()
        {
            var doc = new GridPrintDocument(grid) { DocumentName = title.Text };
            string t = title.Text;
            doc.OriginAtMargins = false;
            doc.PrintPage += (s, e) =>
            {
                if (t == "") return;
                using (var f = new Font(grid.Font.FontFamily, grid.Font.Size + 4, FontStyle.Bold))
                    e.Graphics.DrawString(t, f, Brushes.Black, e.MarginBounds.Left, Math.Max(0, e.MarginBounds.Top - f.GetHeight(e.Graphics) - 8));
            };
            return doc;
        }
    }
}
