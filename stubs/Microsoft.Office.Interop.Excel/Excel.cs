// Stand-in for Excel's automation interface (Microsoft.Office.Interop.Excel), written from the
// program's calls. No Excel runs here: an Application keeps its workbooks in this process and hands
// on to the XlsIO stand-in (over ClosedXML), which reads and writes real .xlsx files. Indexes count from 1.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using Syncfusion.XlsIO;
using Syncfusion.XlsIO.Implementation;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlCellType { xlCellTypeLastCell = 11 }

    public class Application
    {
        readonly ExcelEngine engine = new ExcelEngine();
        public Workbooks Workbooks { get; }
        public Application() { Workbooks = new Workbooks(engine.Excel.Workbooks); }
        /// <summary>There is no window to show: the setting is only kept.</summary>
        public bool Visible { get; set; }
        /// <summary>
        /// Each open workbook is closed without saving and without asking, whatever has changed,
        /// whereas real Excel asks about unsaved workbooks before it quits when its alerts are on.
        /// </summary>
        public void Quit()
        {
            foreach (var wb in Workbooks.open.ToArray()) wb.Close();
        }
    }

    public class Workbooks : IEnumerable
    {
        readonly IWorkbooks books;
        internal readonly List<Workbook> open = new List<Workbook>();
        int created;
        internal Workbooks(IWorkbooks books) { this.books = books; }

        public int Count => open.Count;
        /// <summary>
        /// An unknown name gives null here, where the real Workbooks collection throws; a number
        /// past the end still throws.
        /// </summary>
        public Workbook this[object index] => index is string name
            ? open.Find(w => string.Equals(w.Name, name, StringComparison.OrdinalIgnoreCase))
            : open[Convert.ToInt32(index) - 1];

        /// <summary>
        /// UpdateLinks is ignored, where real Excel uses it to decide whether external links are
        /// updated.
        /// </summary>
        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null) =>
            Add(new Workbook(this, ReadOnly != null && Convert.ToBoolean(ReadOnly) ? books.OpenReadOnly(Filename) : books.Open(Filename), ""));

        /// <summary>A new workbook of one sheet, named Book1, Book2... until it is saved.</summary>
        public Workbook Add(object Template = null) => Add(new Workbook(this, books.Create(1), "Book" + ++created));

        Workbook Add(Workbook wb) { open.Add(wb); return wb; }
        public IEnumerator GetEnumerator() => open.ToArray().GetEnumerator();
    }

    public class Workbook
    {
        readonly Workbooks owner;
        readonly IWorkbook book;
        readonly string unsavedName;

        internal Workbook(Workbooks owner, IWorkbook book, string unsavedName)
        {
            this.owner = owner; this.book = book; this.unsavedName = unsavedName;
        }

        public string FullName => ((WorkbookImpl)book).FullFileName is string f && f != "" ? f : unsavedName;
        public string Name => Path.GetFileName(FullName);
        public Sheets Sheets => new Sheets(book.Worksheets);
        /// <summary>
        /// Always the first sheet, where real Excel gives the sheet last made active.
        /// </summary>
        public Worksheet ActiveSheet => book.Worksheets.Count > 0 ? new Worksheet(book.Worksheets[0]) : null;
        /// <summary>
        /// Does nothing, where real Excel brings the workbook's window to the front.
        /// </summary>
        public void Activate() { }
        public void Save() => book.SaveAs(FullName);
        public void SaveAs(string Filename) => book.SaveAs(Filename);
        public void Close(object SaveChanges = null)
        {
            // With SaveChanges left out, nothing is saved and no one is asked, whereas real Excel
            // asks about unsaved changes.
            if (SaveChanges != null && Convert.ToBoolean(SaveChanges)) Save();
            owner.open.Remove(this);
            book.Close();
        }
    }

    public class Sheets : IEnumerable
    {
        readonly IWorksheets sheets;
        internal Sheets(IWorksheets sheets) { this.sheets = sheets; }
        public int Count => sheets.Count;
        public Worksheet this[object index] =>
            (index is string name ? sheets[name] : sheets[Convert.ToInt32(index) - 1]) is IWorksheet ws ? new Worksheet(ws) : null;
        public IEnumerator GetEnumerator()
        {
            foreach (IWorksheet ws in sheets) yield return new Worksheet(ws);
        }
    }

    public class Worksheet
    {
        readonly IWorksheet sheet;
        internal Worksheet(IWorksheet sheet) { this.sheet = sheet; }
        public string Name { get => sheet.Name; set => sheet.Name = value; }
        /// <summary>All cells; one cell through the indexer (row, column).</summary>
        public Range Cells => new Range(sheet.Range);
        /// <summary>
        /// Gives all cells, not the smaller block of cells in use that real Excel gives.
        /// </summary>
        public Range UsedRange => Cells;
    }

    public class Range
    {
        readonly IRange range;
        internal Range(IRange range) { this.range = range; }

        public Range this[object RowIndex, object ColumnIndex] => new Range(range[Convert.ToInt32(RowIndex), Convert.ToInt32(ColumnIndex)]);
        public int Row => range.Row;
        public int Column => range.Column;

        /// <summary>xlCellTypeLastCell: the last row and column that hold content.</summary>
        public Range SpecialCells(XlCellType Type, object Value = null) =>
            new Range(range[Math.Max(1, range.LastRow), Math.Max(1, range.LastColumn)]);

        /// <summary>The value (number, text, boolean, date; null when empty), the cached result for a formula.</summary>
        public object Value { get => ((RangeImpl)range).TypedValue; set => ((RangeImpl)range).TypedValue = value; }
        public string Text => range.DisplayText;
        public bool HasDateTime => range.HasDateTime;
        public DateTime DateTime => range.DateTime;
        public bool HasFormula => range.HasFormula;
        public bool HasFormulaNumberValue => range.HasFormulaNumberValue;
        public double FormulaNumberValue => range.FormulaNumberValue;
        public bool HasFormulaStringValue => range.HasFormulaStringValue;
        public string FormulaStringValue => range.FormulaStringValue;
        public bool HasFormulaDateTime => range.HasFormulaDateTime;
        public DateTime FormulaDateTime => range.FormulaDateTime;
        public bool HasFormulaBoolValue => range.HasFormulaBoolValue;
        public bool FormulaBoolValue => range.FormulaBoolValue;
    }
}
