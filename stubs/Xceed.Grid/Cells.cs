// Stand-in for the Xceed grid library: cells (a row's value for one column) and their kinds.
// Only the members the program calls.
using System;
using System.Collections.Generic;
using System.Globalization;
using Xceed.Grid.Editors;
using Xceed.Grid.Viewers;

namespace Xceed.Grid
{
    public class Cell : VisualGridElement
    {
        internal Column column;
        internal CellRow row;
        object value;
        bool? readOnly;
        string nullText;
        CellEditorManager editor;
        CellViewerManager viewer;

        protected Cell(Column parentColumn) { column = parentColumn; }

        internal override VisualGridElement Parent => (VisualGridElement)row ?? column;
        public Column ParentColumn => column;
        public CellRow ParentRow => row;
        public string FieldName => column?.FieldName;

        public virtual object Value { get => value; set => SetValue(value); }
        internal void SetValue(object v)
        {
            if (Equals(value, v)) return;
            value = v;
            Raise("ValueChanged", this, EventArgs.Empty);
            row?.OnCellValueChanged(this);
        }
        internal void SetValueSilently(object v) => value = v;

        public string NullText { get => nullText ?? column?.NullText ?? ""; set { nullText = value; Changed(); } }
        public new bool ReadOnly
        {
            get => readOnly ?? ((row?.ReadOnly ?? false) || (column?.OwnReadOnly ?? grid?.ReadOnly ?? false));
            set => readOnly = value;
        }
        public string ErrorDescription { get; set; } = "";
        public System.Drawing.Image BackgroundImage { get; set; }
        public System.Drawing.ContentAlignment BackgroundImageAlignment { get; set; } = System.Drawing.ContentAlignment.MiddleLeft;
        public void ResetErrorDescription() => ErrorDescription = "";

        // Without one of its own, a cell has its column's editor (a text editor unless the program gives another).
        public CellEditorManager CellEditorManager { get => editor ?? column?.CellEditorManager; set => editor = value; }
        internal CellEditorManager OwnEditor => editor;
        internal CellEditorManager EditorInUse => editor ?? column?.OwnEditor;   // the grid edits in place without one
        public void ResetCellEditorManager() => editor = null;
        public CellViewerManager CellViewerManager { get => viewer ?? column?.CellViewerManager; set => viewer = value; }

        public bool IsCurrent => grid != null && grid.CurrentCell == this;
        public bool IsBeingEdited => grid != null && grid.EditedCell == this;
        public System.Windows.Forms.Control CellEditorControl => IsBeingEdited ? grid.EditorControl : null;
        public void EnterEdit() { if (grid == null) return; grid.CurrentCell = this; grid.BeginCellEdit(this); }
        public void LeaveEdit(bool commit) => grid?.EndCellEdit(this, commit);
        public void BringIntoView() => grid?.BringIntoView(row, this);

        /// <summary>The value as the grid shows it: formatted by the column's format, or the null text.</summary>
        public virtual string GetDisplayText()
        {
            var v = Value;
            if (v == null || v is DBNull) return NullText;
            var fmt = column?.FormatSpecifier;
            if (!string.IsNullOrEmpty(fmt) && v is IFormattable f)
                return f.ToString(fmt, column.FormatProvider ?? CultureInfo.CurrentCulture);
            return Convert.ToString(v, column?.FormatProvider ?? CultureInfo.CurrentCulture);
        }

        public event EventHandler ValueChanged { add => AddHandler("ValueChanged", value); remove => RemoveHandler("ValueChanged", value); }
        public event LeavingEditEventHandler LeavingEdit { add => AddHandler("LeavingEdit", value); remove => RemoveHandler("LeavingEdit", value); }

        /// <summary>Raises LeavingEdit; the handlers may change or refuse the new value.</summary>
        internal bool RaiseLeavingEdit(ref object newValue)
        {
            var e = new LeavingEditEventArgs(newValue);
            Raise("LeavingEdit", this, e);
            newValue = e.NewValue;
            return !e.Cancel;
        }
    }

    public class DataCell : Cell
    {
        public DataCell(Column parentColumn) : base(parentColumn) { }
    }

    public class ColumnManagerCell : Cell
    {
        public ColumnManagerCell(Column parentColumn) : base(parentColumn) { }
        public override object Value { get => column?.Title; set { if (column != null) column.Title = Convert.ToString(value); } }
    }

    public class InsertionCell : Cell
    {
        public InsertionCell(Column parentColumn) : base(parentColumn) { }
        /// <summary>The value shown while the insertion row is not being edited.</summary>
        public object IdleValue { get; set; }
        public override string GetDisplayText() => Value == null && IdleValue != null ? Convert.ToString(IdleValue) : base.GetDisplayText();
    }

    public class ValueCell : Cell
    {
        public ValueCell(Column parentColumn) : base(parentColumn) { }
    }

    /// <summary>Holds a value the rows are filtered on, and the list of values the column holds.</summary>
    public class FilterCell : Cell
    {
        public FilterCell(Column parentColumn) : base(parentColumn) { }
        public const string All = "(All)";
        internal List<object> FilterList { get; } = new List<object>();
        /// <summary>Fills the list of the column's values, which the cell's drop-down offers.</summary>
        public void FillFilterList()
        {
            FilterList.Clear();
            if (grid == null) return;
            var seen = new HashSet<string>();
            foreach (DataRow r in grid.DataRows)
            {
                var v = r.Cells[column].Value;
                if (seen.Add(Convert.ToString(v))) FilterList.Add(v);
            }
            FilterList.Sort(SummaryCell.Comparer.Compare);
            var combo = new Xceed.Editors.WinComboBox();
            combo.Items.Add(All);
            foreach (var v in FilterList) combo.Items.Add(Convert.ToString(v));
            CellEditorManager = new ComboBoxEditor(combo);
        }
        internal bool Matches(object value)
        {
            var f = Convert.ToString(Value);
            return f.Length == 0 || f == All || f == Convert.ToString(value);
        }
    }

    /// <summary>Shows a statistic of its column over the data rows of its group (or of the whole grid).</summary>
    public class SummaryCell : Cell
    {
        public SummaryCell() : base(null) { }
        public SummaryCell(Column parentColumn) : base(parentColumn) { }
        public StatFunction StatFunction { get; set; }
        public string FormatSpecifier { get; set; } = "";

        public override object Value { get => Compute(); set { } }
        public override string GetDisplayText()
        {
            var v = Compute();
            if (v == null) return "";
            return !string.IsNullOrEmpty(FormatSpecifier) && v is IFormattable f ? f.ToString(FormatSpecifier, CultureInfo.CurrentCulture) : Convert.ToString(v);
        }

        object Compute()
        {
            if (grid == null || column == null || StatFunction == StatFunction.None) return null;
            IEnumerable<DataRow> rows = row?.ParentGroup != null ? row.ParentGroup.GetSortedDataRows(true) : grid.GetSortedDataRows(true);
            var values = new List<object>();
            foreach (var r in rows)
            {
                var v = r.Cells[column].Value;
                if (v != null && !(v is DBNull)) values.Add(v);
            }
            switch (StatFunction)
            {
                case StatFunction.Count: return values.Count;
                case StatFunction.Minimum:
                case StatFunction.Maximum:
                    object best = null;
                    foreach (var v in values)
                        if (best == null || (Comparer.Compare(v, best) < 0) == (StatFunction == StatFunction.Minimum) && Comparer.Compare(v, best) != 0) best = v;
                    return best;
            }
            decimal sum = 0; int n = 0;
            foreach (var v in values)
                try { sum += Convert.ToDecimal(v, CultureInfo.CurrentCulture); n++; } catch (FormatException) { } catch (InvalidCastException) { } catch (OverflowException) { }
            if (StatFunction == StatFunction.Sum) return sum;
            return n == 0 ? (object)null : sum / n;
        }

        internal static readonly ValueComparer Comparer = new ValueComparer();
    }

    /// <summary>Orders cell values: nulls first, numbers and dates by value, the rest as text.</summary>
    internal sealed class ValueComparer : IComparer<object>
    {
        public int Compare(object a, object b)
        {
            bool an = a == null || a is DBNull, bn = b == null || b is DBNull;
            if (an || bn) return an == bn ? 0 : an ? -1 : 1;
            if (a.GetType() == b.GetType() && a is IComparable ca) return ca.CompareTo(b);
            if (IsNumber(a) && IsNumber(b)) return Convert.ToDouble(a).CompareTo(Convert.ToDouble(b));
            return string.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCultureIgnoreCase);
        }
        static bool IsNumber(object o) => o is sbyte || o is byte || o is short || o is ushort || o is int || o is uint || o is long || o is ulong || o is float || o is double || o is decimal;
    }
}
