// Stand-in for the Syncfusion XlsIO spreadsheet library, written from the program's calls. It hands
// on to ClosedXML, which reads and writes real .xlsx files (an .xls file fails to open with its error).
// Rows and columns count from 1.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Runtime.CompilerServices;
using ClosedXML.Excel;
using Syncfusion.XlsIO.Implementation;

// The Excel automation stand-in hands on to this one and reads and writes cells through RangeImpl.TypedValue.
[assembly: InternalsVisibleTo("Microsoft.Office.Interop.Excel")]

namespace Syncfusion.XlsIO
{
    public enum ExcelVersion { Excel97to2003, Excel2007, Excel2010, Excel2013, Excel2016 }

    public sealed class ExcelEngine : IDisposable
    {
        public IApplication Excel { get; } = new ApplicationImpl();
        public void Dispose()
        {
            foreach (var wb in ((WorkbooksImpl)Excel.Workbooks).open.ToArray()) wb.Close();
        }
    }

    public interface IApplication
    {
        ExcelVersion DefaultVersion { get; set; }
        IWorkbooks Workbooks { get; }
    }

    public interface IWorkbooks
    {
        IWorkbook Open(string fileName);
        IWorkbook OpenReadOnly(string fileName);
        IWorkbook Create(int sheets);
    }

    public interface INames
    {
        object Parent { get; }
    }

    public interface IWorkbook
    {
        IWorksheets Worksheets { get; }
        INames Names { get; }
        void SaveAs(string fileName);
        void Close();
    }

    public interface IWorksheets : IEnumerable
    {
        int Count { get; }
        IWorksheet this[int index] { get; }
        IWorksheet this[string name] { get; }
    }

    public interface IWorksheet
    {
        string Name { get; set; }
        /// <summary>The used range: from A1 to the last cell with content; a cell through its indexer.</summary>
        IRange Range { get; }
        IRange UsedRange { get; }
    }

    public interface IRange
    {
        IRange this[int row, int column] { get; }
        int Row { get; }
        int Column { get; }
        int LastRow { get; }
        int LastColumn { get; }
        string Value { get; set; }
        string DisplayText { get; }
        string Text { get; set; }
        double RowHeight { get; }
        bool HasDateTime { get; }
        DateTime DateTime { get; }
        bool HasFormula { get; }
        bool HasFormulaNumberValue { get; }
        double FormulaNumberValue { get; }
        bool HasFormulaStringValue { get; }
        string FormulaStringValue { get; }
        bool HasFormulaDateTime { get; }
        DateTime FormulaDateTime { get; }
        bool HasFormulaBoolValue { get; }
        bool FormulaBoolValue { get; }
    }
}

namespace Syncfusion.XlsIO.Implementation
{
    class ApplicationImpl : IApplication
    {
        /// <summary>
        /// DefaultVersion is stored but nothing in this stub reads it, so every workbook is made
        /// and saved by ClosedXML as .xlsx; in Syncfusion XlsIO it sets the file format of the
        /// workbooks that Create makes.
        /// </summary>
        public ExcelVersion DefaultVersion { get; set; } = ExcelVersion.Excel2010;
        public IWorkbooks Workbooks { get; } = new WorkbooksImpl();
    }

    class WorkbooksImpl : IWorkbooks
    {
        internal readonly List<WorkbookImpl> open = new List<WorkbookImpl>();

        public IWorkbook Open(string fileName) => Add(new XLWorkbook(fileName), fileName, null);

        public IWorkbook OpenReadOnly(string fileName)
        {
            var stream = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite);
            try { return Add(new XLWorkbook(stream), fileName, stream); }
            catch { stream.Dispose(); throw; }
        }

        public IWorkbook Create(int sheets)
        {
            var wb = new XLWorkbook();
            for (int i = 1; i <= Math.Max(1, sheets); i++) wb.Worksheets.Add("Sheet" + i);
            return Add(wb, "", null);
        }

        WorkbookImpl Add(XLWorkbook wb, string fileName, Stream stream)
        {
            var impl = new WorkbookImpl(this, wb, fileName == "" ? "" : Path.GetFullPath(fileName), stream);
            open.Add(impl);
            return impl;
        }
    }

    public class WorkbookImpl : IWorkbook, INames, IWorksheets
    {
        readonly WorkbooksImpl owner;
        readonly XLWorkbook book;
        readonly Stream stream;

        internal WorkbookImpl(WorkbooksImpl owner, XLWorkbook book, string fullFileName, Stream stream)
        {
            this.owner = owner; this.book = book; this.stream = stream;
            FullFileName = fullFileName;
        }

        public string FullFileName { get; private set; }
        public IWorksheets Worksheets => this;
        public INames Names => this;
        object INames.Parent => this;

        public void SaveAs(string fileName)
        {
            book.SaveAs(fileName);
            FullFileName = Path.GetFullPath(fileName);
        }

        public void Close()
        {
            owner.open.Remove(this);
            book.Dispose();
            stream?.Dispose();
        }

        int IWorksheets.Count => book.Worksheets.Count;
        IWorksheet IWorksheets.this[int index] => new WorksheetImpl(book.Worksheet(index + 1));
        IWorksheet IWorksheets.this[string name] => book.Worksheets.TryGetWorksheet(name, out var ws) ? new WorksheetImpl(ws) : null;
        IEnumerator IEnumerable.GetEnumerator()
        {
            foreach (var ws in book.Worksheets) yield return new WorksheetImpl(ws);
        }
    }

    class WorksheetImpl : IWorksheet
    {
        readonly IXLWorksheet sheet;
        internal WorksheetImpl(IXLWorksheet sheet) { this.sheet = sheet; }
        public string Name { get => sheet.Name; set => sheet.Name = value; }
        public IRange Range => new RangeImpl(sheet, 1, 1);
        /// <summary>
        /// UsedRange here is the same object as Range, so its Row and Column are always 1. In
        /// Syncfusion XlsIO, UsedRange starts at the first cell with content, so its Row and Column
        /// can be greater than 1.
        /// </summary>
        public IRange UsedRange => Range;
    }

    /// <summary>One cell (row, column) of a sheet; as the sheet's Range it also gives the used extent.</summary>
    class RangeImpl : IRange
    {
        readonly IXLWorksheet sheet;
        internal RangeImpl(IXLWorksheet sheet, int row, int column) { this.sheet = sheet; Row = row; Column = column; }

        IXLCell Cell => sheet.Cell(Row, Column);
        public IRange this[int row, int column] => new RangeImpl(sheet, row, column);
        public int Row { get; }
        public int Column { get; }
        public int LastRow => sheet.LastRowUsed()?.RowNumber() ?? 0;
        public int LastColumn => sheet.LastColumnUsed()?.ColumnNumber() ?? 0;
        public double RowHeight => sheet.Row(Row).Height;

        /// <summary>The value as text (the cached result for a formula); setting it stores a number, date or text.</summary>
        public string Value
        {
            get
            {
                var v = TypedValue;
                return v is bool b ? (b ? "TRUE" : "FALSE") : v is IFormattable f ? f.ToString(null, CultureInfo.CurrentCulture) : v?.ToString() ?? "";
            }
            set
            {
                if (double.TryParse(value, NumberStyles.Float, CultureInfo.CurrentCulture, out var d)) Cell.SetValue(d);
                else if (DateTime.TryParse(value, CultureInfo.CurrentCulture, DateTimeStyles.None, out var t)) Cell.SetValue(t);
                else Cell.SetValue(value ?? "");
            }
        }

        /// <summary>The value as a number, text, boolean or date (null when empty), the cached result for a formula.</summary>
        internal object TypedValue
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
                    case string text: Cell.SetValue(text); break;
                    case IConvertible c when !(value is char): Cell.SetValue(c.ToDouble(CultureInfo.InvariantCulture)); break;
                    default: Cell.SetValue(value.ToString()); break;
                }
            }
        }

        public string DisplayText => Cell.GetFormattedString();
        public string Text { get => DisplayText; set => Cell.SetValue(value ?? ""); }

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
