// Stand-in for the Xceed grid library: a grid column (field name, title, width, type, format, sort).
// Only the members the program calls.
using System;
using System.Drawing;
using System.Windows.Forms;
using Xceed.Grid.Editors;
using Xceed.Grid.Viewers;

namespace Xceed.Grid
{
    public class Column : VisualGridElement
    {
        string title;
        int width = 75;
        bool visible = true, fix;
        SortDirection sort;
        internal int visibleIndex = -1;

        public Column(string fieldName) : this(fieldName, typeof(string)) { }
        public Column(string fieldName, Type dataType)
        {
            FieldName = fieldName; DataType = dataType ?? typeof(string);
            if (DataType == typeof(bool)) editorManager = new CheckBoxEditor();   // a Boolean column is edited with a check box
        }

        public string FieldName { get; }
        public string ColumnName => FieldName;
        public string Title { get => title ?? FieldName; set { title = value; Changed(); } }
        public Type DataType { get; set; }
        public int Width { get => width; set { width = Math.Max(MinWidth, value); Changed(); } }
        public int MinWidth { get; set; }
        public string FormatSpecifier { get; set; } = "";
        public void ResetFormatSpecifier() { FormatSpecifier = ""; Changed(); }
        public IFormatProvider FormatProvider { get; set; }
        public string NullText { get; set; } = "";
        bool? readOnly;
        public new bool ReadOnly { get => readOnly ?? false; set => readOnly = value; }
        internal bool? OwnReadOnly => readOnly;   // set on the column, it stands over the grid's
        public bool CanBeSorted { get; set; } = true;
        CellEditorManager editorManager;
        // Every other column has a text editor unless the program gives it another.
        public CellEditorManager CellEditorManager { get => editorManager ?? (editorManager = new TextEditor()); set => editorManager = value; }
        internal CellEditorManager OwnEditor => editorManager;
        public CellViewerManager CellViewerManager { get; set; }
        public int Index => grid?.Columns.IndexOf(this) ?? -1;

        public new bool Visible
        {
            get => visible;
            set { if (visible == value) return; visible = value; Raise("VisibleChanged", this, EventArgs.Empty); Changed(); }
        }
        public bool Fixed
        {
            get => fix;
            set { if (fix == value) return; fix = value; Raise("FixedChanged", this, EventArgs.Empty); Changed(); }
        }
        /// <summary>The column's place among all the columns as they are shown.</summary>
        public int VisibleIndex
        {
            get => grid?.Columns.VisibleIndexOf(this) ?? visibleIndex;
            set { if (grid == null) visibleIndex = value; else grid.Columns.MoveTo(this, value); }
        }
        /// <summary>The column's place among the shown columns that are visible.</summary>
        public int DisplayableIndex => grid?.Columns.DisplayableIndexOf(this) ?? -1;

        public SortDirection SortDirection
        {
            get => sort;
            set
            {
                if (sort == value) return;
                if (grid != null) grid.SortedColumns.SetDirection(this, value);
                else SetSort(value);
            }
        }
        internal void SetSort(SortDirection value)
        {
            if (sort == value) return;
            sort = value;
            Raise("SortDirectionChanged", this, EventArgs.Empty);
        }

        /// <summary>The width that shows the title and every value of the column.</summary>
        public int GetFittedWidth()
        {
            int w = TextRenderer.MeasureText(Title ?? "", Font).Width + 16;
            if (grid != null)
                foreach (DataRow r in grid.DataRows)
                {
                    var c = r.Cells[this];
                    if (c != null) w = Math.Max(w, TextRenderer.MeasureText(c.GetDisplayText() ?? "", c.Font).Width + 8);
                }
            return w;
        }

        public event EventHandler VisibleChanged { add => AddHandler("VisibleChanged", value); remove => RemoveHandler("VisibleChanged", value); }
        public event EventHandler FixedChanged { add => AddHandler("FixedChanged", value); remove => RemoveHandler("FixedChanged", value); }
        public event EventHandler SortDirectionChanged { add => AddHandler("SortDirectionChanged", value); remove => RemoveHandler("SortDirectionChanged", value); }
        public event EventHandler VisibleIndexChanged { add => AddHandler("VisibleIndexChanged", value); remove => RemoveHandler("VisibleIndexChanged", value); }
        internal void RaiseVisibleIndexChanged() => Raise("VisibleIndexChanged", this, EventArgs.Empty);
    }

    public enum HorizontalAlignment { Default, Left, Center, Right }
    public enum VerticalAlignment { Default, Center, Bottom }
    public enum SortDirection { None, Ascending, Descending }
    public enum ShowFixedColumnSplitter { Never, AppendToColumnHeaders }
    public enum StatFunction { None, Count, Sum, Average, Minimum, Maximum }
    public enum GridScrollBars { None, Horizontal, Vertical, Both }
    public enum AutoHeightMode { None, Minimum, CurrentCell, AllContent }
    public enum ScrollDirection { Left }
}
