// Stand-in for Excel's automation interface (Microsoft.Office.Interop.Excel), written from the
// program's calls. No Excel runs here: an Application keeps its workbooks in this process and hands
// on to ClosedXML, which reads and writes real .xlsx files. Indexes count from 1.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using ClosedXML.Excel;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlCellType { xlCellTypeLastCell = 11 }

    public class Application
    {
        public Workbooks Workbooks { get; }
        public Application() { Workbooks = new Workbooks(); }
        /// <summary>There is no window to show: the setting is only kept.</summary>
        public bool Visible { get; set; }
        public void Quit()
        {
            foreach (var wb in Workbooks.open.ToArray()) wb.Close();
        }
    }

    public class Workbooks : IEnumerable
    {
        internal readonly List<Workbook> open = new List<Workbook>();
        int created;

        public int Count => open.Count;
        public Workbook this[object index] => index is string name
            ? open.Find(w => string.Equals(w.Name, name, StringComparison.OrdinalIgnoreCase))
            : open[Convert.ToInt32(index) - 1];

        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null)
        {
            var full = Path.GetFullPath(Filename);
            bool readOnly = ReadOnly != null && Convert.ToBoolean(ReadOnly);
            XLWorkbook book;
            if (readOnly)
                using (var stream = new FileStream(full, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                    book = new XLWorkbook(stream);
            else
                book = new XLWorkbook(full);
            return Add(new Workbook(this, book, full));
        }

        public Workbook Add(object Template = null)
        {
            var book = new XLWorkbook();
            book.Worksheets.Add("Sheet1");
            return Add(new Workbook(this, book, "Book" + ++created));
        }

        Workbook Add(Workbook wb) { open.Add(wb); return wb; }
        public IEnumerator GetEnumerator() => open.ToArray().GetEnumerator();
    }

    public class Workbook
    {
        readonly Workbooks owner;
        internal readonly XLWorkbook book;

        internal Workbook(Workbooks owner, XLWorkbook book, string fullName)
        {
            this.owner = owner; this.book = book; FullName = fullName;
            Sheets = new Sheets(this);
        }

        public string FullName { get; private set; }
        public string Name => Path.GetFileName(FullName);
        public Sheets Sheets { get; }
        public Worksheet ActiveSheet => Sheets.Count > 0 ? new Worksheet(book.Worksheets.Worksheet(1)) : null;
        public void Activate() { }
        public void Save() => book.SaveAs(FullName);
        public void SaveAs(string Filename)
        {
            FullName = Path.GetFullPath(Filename);
            book.SaveAs(FullName);
        }
        public void Close(object SaveChanges = null)
        {
            if (SaveChanges != null && Convert.ToBoolean(SaveChanges)) Save();
            owner.open.Remove(this);
            book.Dispose();
        }
    }

    public class Sheets : IEnumerable
    {
        readonly Workbook wb;
        internal Sheets(Workbook wb) { this.wb = wb; }
        public int Count => wb.book.Worksheets.Count;
        public Worksheet this[object index] => index is string name
            ? (wb.book.Worksheets.TryGetWorksheet(name, out var ws) ? new Worksheet(ws) : null)
            : new Worksheet(wb.book.Worksheet(Convert.ToInt32(index)));
        public IEnumerator GetEnumerator()
        {
            foreach (var ws in wb.book.Worksheets) yield return new Worksheet(ws);
        }
    }

    public class Worksheet
    {
        readonly IXLWorksheet sheet;
        internal Worksheet(IXLWorksheet sheet) { this.sheet = sheet; }
        public string Name { get => sheet.Name; set => sheet.Name = value; }
        /// <summary>All cells; one cell through the indexer (row, column).</summary>
        public Range Cells => new Range(sheet, 1, 1);
        public Range UsedRange => Cells;
    }

    public class Range
    {
        readonly IXLWorksheet sheet;
        internal Range(IXLWorksheet sheet, int row, int column) { this.sheet = sheet; Row = row; Column = column; }

        IXLCell Cell => sheet.Cell(Row, Column);
        public Range this[object RowIndex, object ColumnIndex] => new Range(sheet, Convert.ToInt32(RowIndex), Convert.ToInt32(ColumnIndex));
        public int Row { get; }
        public int Column { get; }

        /// <summary>xlCellTypeLastCell: the last row and column that hold content.</summary>
        public Range SpecialCells(XlCellType Type, object Value = null) =>
            new Range(sheet, sheet.LastRowUsed()?.RowNumber() ?? 1, sheet.LastColumnUsed()?.ColumnNumber() ?? 1);

        /// <summary>The value (number, text, boolean, date; null when empty), the cached result for a formula.</summary>
        public object Value
        {
            get
            {
                var v = CellValue;
                if (v.IsBlank) return null;
                if (v.IsNumber) return v.GetNumber();
                if (v.IsBoolean) return v.GetBoolean();
                if (v.IsDateTime) return v.GetDateTime();
                if (v.IsTimeSpan) return v.GetTimeSpan();
                if (v.IsError) return v.GetError().ToString();
                return v.GetText();
            }
            set
            {
                switch (value)
                {
                    case null: Cell.Clear(XLClearOptions.Contents); break;
                    case DateTime d: Cell.SetValue(d); break;
                    case bool b: Cell.SetValue(b); break;
                    case string s: Cell.SetValue(s); break;
                    default:
                        if (value is IConvertible c && !(value is char)) Cell.SetValue(c.ToDouble(CultureInfo.InvariantCulture));
                        else Cell.SetValue(value.ToString());
                        break;
                }
            }
        }

        public string Text => Cell.GetFormattedString();

        XLCellValue CellValue
        {
            get
            {
                var c = Cell;
                if (!c.HasFormula) return c.Value;
                try { return c.CachedValue.IsBlank ? c.Value : c.CachedValue; }
                catch (Exception) { return c.CachedValue; }
            }
        }

        public bool HasDateTime => !HasFormula && CellValue.IsDateTime;
        public DateTime DateTime => CellValue.IsDateTime ? CellValue.GetDateTime() : DateTime.MinValue;
        public bool HasFormula => Cell.HasFormula;
        public bool HasFormulaNumberValue => HasFormula && CellValue.IsNumber;
        public double FormulaNumberValue => CellValue.IsNumber ? CellValue.GetNumber() : 0;
        public bool HasFormulaStringValue => HasFormula && CellValue.IsText;
        public string FormulaStringValue => CellValue.IsText ? CellValue.GetText() : "";
        public bool HasFormulaDateTime => HasFormula && CellValue.IsDateTime;
        public DateTime FormulaDateTime => DateTime;
        public bool HasFormulaBoolValue => HasFormula && CellValue.IsBoolean;
        public bool FormulaBoolValue => CellValue.IsBoolean && CellValue.GetBoolean();
    }
}
