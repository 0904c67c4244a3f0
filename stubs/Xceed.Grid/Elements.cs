// Stand-in for the Xceed grid library: grid elements (the base classes and the row kinds).
// Only the members the program calls; the GridControl shows them through a DataGridView.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Xceed.Grid.Collections;

namespace Xceed.Grid
{
    public class GridElement : ISupportInitialize
    {
        internal GridControl grid;
        readonly Dictionary<string, Delegate> handlers = new Dictionary<string, Delegate>();

        public GridControl GridControl => grid;
        public GridControl ParentGrid => grid;
        public object Tag { get; set; }

        public virtual void BeginInit() { }
        public virtual void EndInit() { }

        internal void AddHandler(string name, Delegate d) { handlers.TryGetValue(name, out var old); handlers[name] = Delegate.Combine(old, d); }
        internal void RemoveHandler(string name, Delegate d) { if (handlers.TryGetValue(name, out var old)) handlers[name] = Delegate.Remove(old, d); }
        // A data row made from a template raises the template's handlers too, those subscribed after it was made as well.
        internal Delegate Handler(string name) { handlers.TryGetValue(name, out var d); return this is DataRow r && r.template != null ? Delegate.Combine(r.template.Handler(name), d) : d; }
        internal void Raise(string name, object sender, EventArgs e)
        {
            switch (Handler(name))
            {
                case EventHandler h: h(sender, e); break;
                case MouseEventHandler h: h(sender, (MouseEventArgs)e); break;
                case KeyEventHandler h: h(sender, (KeyEventArgs)e); break;
                case CancelEventHandler h: h(sender, (CancelEventArgs)e); break;
                case DragEventHandler h: h(sender, (DragEventArgs)e); break;
                case LeavingEditEventHandler h: h(sender, (LeavingEditEventArgs)e); break;
                case RowValidationErrorEventHandler h: h(sender, (RowValidationErrorEventArgs)e); break;
            }
        }
        // A row or cell made from a template gets the template's event handlers, as the program expects.
        internal void CopyHandlersFrom(GridElement template) { foreach (var kv in template.handlers) handlers[kv.Key] = kv.Value; }
        internal void Changed() => grid?.ElementChanged();

        // The program also reaches these through a GridElement reference: they act on the element itself.
        public bool Visible
        {
            get => this is Row r ? r.Visible : this is Column c ? c.Visible : this is RowSelectorPane p ? p.Visible : true;
            set { if (this is Row r) r.Visible = value; else if (this is Column c) c.Visible = value; else if (this is RowSelectorPane p) p.Visible = value; }
        }
        public bool ReadOnly
        {
            get => this is Row r ? r.ReadOnly : this is Cell c ? c.ReadOnly : this is Column col && col.ReadOnly;
            set { if (this is Row r) r.ReadOnly = value; else if (this is Cell c) c.ReadOnly = value; else if (this is Column col) col.ReadOnly = value; }
        }
        public Color BackColor { get => (this as VisualGridElement)?.BackColor ?? Color.Empty; set { if (this is VisualGridElement v) v.BackColor = value; } }
        public Color ForeColor { get => (this as VisualGridElement)?.ForeColor ?? Color.Empty; set { if (this is VisualGridElement v) v.ForeColor = value; } }
        public bool WordWrap { get => (this as VisualGridElement)?.WordWrap ?? false; set { if (this is VisualGridElement v) v.WordWrap = value; } }
        public void ResetBackColor() { (this as VisualGridElement)?.ResetBackColor(); }
    }

    public class VisualGridElement : GridElement
    {
        Color backColor = Color.Empty, foreColor = Color.Empty;
        Font font;
        internal virtual VisualGridElement Parent => null;

        public new Color BackColor { get => !backColor.IsEmpty ? backColor : Parent?.BackColor ?? Color.Empty; set { backColor = value; Changed(); } }
        public new Color ForeColor { get => !foreColor.IsEmpty ? foreColor : Parent?.ForeColor ?? Color.Empty; set { foreColor = value; Changed(); } }
        public Font Font { get => font ?? Parent?.Font ?? grid?.Font ?? Control.DefaultFont; set { font = value; Changed(); } }
        internal Color OwnBackColor => backColor;
        internal Color OwnForeColor => foreColor;
        internal Font OwnFont => font;
        public new void ResetBackColor() { backColor = Color.Empty; Changed(); }
        public void ResetForeColor() { foreColor = Color.Empty; Changed(); }
        HorizontalAlignment horizontalAlignment;
        public HorizontalAlignment HorizontalAlignment { get => horizontalAlignment; set { horizontalAlignment = value; Changed(); } }
        public VerticalAlignment VerticalAlignment { get; set; }
        public new bool WordWrap { get; set; }
        public StringTrimming Trimming { get; set; }
        public string AccessibleName { get; set; }

        public event EventHandler Click { add => AddHandler("Click", value); remove => RemoveHandler("Click", value); }
        public event EventHandler DoubleClick { add => AddHandler("DoubleClick", value); remove => RemoveHandler("DoubleClick", value); }
        public event MouseEventHandler MouseDown { add => AddHandler("MouseDown", value); remove => RemoveHandler("MouseDown", value); }
        public event MouseEventHandler MouseUp { add => AddHandler("MouseUp", value); remove => RemoveHandler("MouseUp", value); }
        public event MouseEventHandler MouseMove { add => AddHandler("MouseMove", value); remove => RemoveHandler("MouseMove", value); }
        public event EventHandler MouseEnter { add => AddHandler("MouseEnter", value); remove => RemoveHandler("MouseEnter", value); }
        public event EventHandler MouseLeave { add => AddHandler("MouseLeave", value); remove => RemoveHandler("MouseLeave", value); }
        public event KeyEventHandler KeyDown { add => AddHandler("KeyDown", value); remove => RemoveHandler("KeyDown", value); }
        public event DragEventHandler DragDrop { add => AddHandler("DragDrop", value); remove => RemoveHandler("DragDrop", value); }
    }

    /// <summary>The row selector drawn at the left of a row; a subclass may paint its own foreground.</summary>
    public class RowSelector : VisualGridElement
    {
        internal Row row;
        public Row Row => row;
        protected internal virtual void PaintForeground(GridPaintEventArgs e) { }
    }

    public class GridPaintEventArgs : EventArgs
    {
        public GridPaintEventArgs(Graphics graphics, Rectangle displayRectangle, GridElement element) { Graphics = graphics; DisplayRectangle = displayRectangle; Element = element; }
        public Graphics Graphics { get; }
        public Rectangle DisplayRectangle { get; }
        public GridElement Element { get; }
    }

    public class RowSelectorPane : VisualGridElement
    {
        bool visible = true; int width = 20;
        public new bool Visible { get => visible; set { visible = value; Changed(); } }
        public int Width { get => width; set { width = value; Changed(); } }
        public Xceed.UI.GradientMap GradientMap { get; set; }
        public bool OverrideUIStyle { get; set; }
    }

    public class FixedColumnSplitter
    {
        public bool Visible { get; set; } = true;
    }

    public abstract class Row : VisualGridElement
    {
        bool visible = true;
        int height = -1;
        internal IRowOwner owner;   // the list that holds the row (DataRows, fixed rows, a group's rows)
        internal Group parentGroup;
        RowSelector rowSelector;

        protected Row() { }
        protected Row(RowSelector selector) { RowSelector = selector; }

        internal override VisualGridElement Parent => null;
        public new bool Visible { get => visible; set { if (visible == value) return; visible = value; Raise("VisibleChanged", this, EventArgs.Empty); grid?.ElementChanged(); } }
        public bool VisibleWhenCollapsed { get; set; }
        public int Height { get => height >= 0 ? height : (int)Math.Ceiling(Font.GetHeight()) + 6; set { height = value; Raise("HeightChanged", this, EventArgs.Empty); Changed(); } }
        public int MinHeight { get; set; }
        public int MaxHeight { get; set; }
        public void ResetHeight() => Height = -1;
        public AutoHeightMode AutoHeightMode { get; set; }
        public bool FitHeightToEditors { get; set; }
        /// <summary>
        /// In this stub the fitted height comes from the row's font alone (font height rounded up,
        /// plus 4), whatever the cells hold; the Xceed grid measures the row's contents to fit its
        /// height.
        /// </summary>
        public int GetFittedHeight() => (int)Math.Ceiling(Font.GetHeight()) + 4;
        /// <summary>
        /// The mode argument is ignored here, so every AutoHeightMode gives the same height as
        /// GetFittedHeight().
        /// </summary>
        public int GetFittedHeight(AutoHeightMode mode) => GetFittedHeight();
        public virtual bool CanBeCurrent { get; set; } = true;
        public bool CanBeSelected { get; set; } = true;
        public new bool ReadOnly { get; set; }
        public ShowFixedColumnSplitter ShowFixedColumnSplitter { get; set; }
        internal Group ParentGroup => parentGroup;
        public RowSelector RowSelector { get => rowSelector ?? (rowSelector = new RowSelector { row = this, grid = grid }); set { rowSelector = value; if (value != null) { value.row = this; value.grid = grid; } } }
        public bool IsCurrent => grid != null && grid.CurrentRow == this;
        public bool IsSelected
        {
            get => grid != null && grid.SelectedRows.Contains(this);
            set { if (grid == null) return; if (value) grid.SelectedRows.Add(this); else grid.SelectedRows.Remove(this); }
        }
        public virtual int Index => owner?.IndexOf(this) ?? -1;
        public void BringIntoView() => grid?.BringIntoView(this, null);
        public void Remove() => owner?.RemoveRow(this);

        public event EventHandler VisibleChanged { add => AddHandler("VisibleChanged", value); remove => RemoveHandler("VisibleChanged", value); }
        public event EventHandler HeightChanged { add => AddHandler("HeightChanged", value); remove => RemoveHandler("HeightChanged", value); }

        /// <summary>The text shown in the row's first cell when it has no cells of its own.</summary>
        internal virtual string DisplayText => null;
        internal virtual void Attach(GridControl g) { grid = g; }
    }

    public abstract class CellRow : Row
    {
        readonly List<Cell> cells = new List<Cell>();
        int columnsVersion = -1;
        CellList cellList;
        bool editing;
        Dictionary<Cell, object> valuesBeforeEdit;   // what CancelEdit puts back

        protected CellRow() { }
        protected CellRow(RowSelector selector) : base(selector) { }

        public CellList Cells { get { SyncCells(); return cellList ?? (cellList = new CellList(this)); } }
        internal List<Cell> CellItems { get { SyncCells(); return cells; } }
        protected virtual Cell CreateCell(Column column) => new DataCell(column);

        // The row holds one cell a column of its grid, in the grid's column order.
        internal void SyncCells()
        {
            if (grid == null || columnsVersion == grid.Columns.Version) return;
            columnsVersion = grid.Columns.Version;
            var old = new Dictionary<Column, Cell>();
            foreach (var c in cells) old[c.ParentColumn] = c;
            cells.Clear();
            foreach (Column col in grid.Columns)
            {
                if (!old.TryGetValue(col, out var cell))
                {
                    cell = CreateCell(col);
                    cell.column = col;
                    cell.row = this;
                    cell.grid = grid;
                    OnCellCreated(cell);
                }
                cells.Add(cell);
            }
        }
        internal virtual void OnCellCreated(Cell cell) { }
        internal override void Attach(GridControl g) { base.Attach(g); foreach (var c in cells) c.grid = g; columnsVersion = -1; }

        public bool IsBeingEdited => editing;
        public void BeginEdit()
        {
            if (editing) return;
            var ce = new CancelEventArgs();
            Raise("BeginningEdit", this, ce);
            if (ce.Cancel) return;
            editing = true;
            valuesBeforeEdit = new Dictionary<Cell, object>();
            foreach (var c in CellItems) valuesBeforeEdit[c] = c.Value;
            Raise("EditBegun", this, EventArgs.Empty);
        }
        public void EndEdit()
        {
            if (!editing) return;
            var ce = new CancelEventArgs();
            Raise("EndingEdit", this, ce);
            if (ce.Cancel)
            {
                // a refused edit: the ValidationError handlers say whether the row's edit is cancelled or kept for correction
                var ve = new RowValidationErrorEventArgs(new InvalidOperationException("The row's edit was refused."));
                Raise("ValidationError", this, ve);
                if (ve.CancelEdit) CancelEdit();
                return;
            }
            editing = false;
            OnEditEnded();
            Raise("EditEnded", this, EventArgs.Empty);
            grid?.ElementChanged();
        }
        public void CancelEdit()
        {
            if (!editing) return;
            editing = false;
            if (grid?.EditedCell?.ParentRow == this) grid.EndCellEdit(grid.EditedCell, false);
            if (valuesBeforeEdit != null) foreach (var kv in valuesBeforeEdit) kv.Key.Value = kv.Value;
            grid?.ElementChanged();
            OnEditCanceled();
            Raise("EditCanceled", this, EventArgs.Empty);
        }
        internal virtual void OnEditEnded() { }
        internal virtual void OnEditCanceled() { }
        internal void SetEditing(bool value) => editing = value;

        internal void OnCellValueChanged(Cell cell)
        {
            Raise("CellValueChanged", this, EventArgs.Empty);
            grid?.ElementChanged();
        }

        public event CancelEventHandler BeginningEdit { add => AddHandler("BeginningEdit", value); remove => RemoveHandler("BeginningEdit", value); }
        public event EventHandler EditBegun { add => AddHandler("EditBegun", value); remove => RemoveHandler("EditBegun", value); }
        public event CancelEventHandler EndingEdit { add => AddHandler("EndingEdit", value); remove => RemoveHandler("EndingEdit", value); }
        public event EventHandler EditEnded { add => AddHandler("EditEnded", value); remove => RemoveHandler("EditEnded", value); }
        public event EventHandler EditCanceled { add => AddHandler("EditCanceled", value); remove => RemoveHandler("EditCanceled", value); }
        public event EventHandler CellValueChanged { add => AddHandler("CellValueChanged", value); remove => RemoveHandler("CellValueChanged", value); }
        public event RowValidationErrorEventHandler ValidationError { add => AddHandler("ValidationError", value); remove => RemoveHandler("ValidationError", value); }
    }

    public class DataRow : CellRow
    {
        internal DataRow template;   // the template the row was made from
        public DataRow() { }
        public DataRow(RowSelector rowSelector) : base(rowSelector) { }
        public override int Index => grid != null ? grid.DataRows.IndexOf(this) : -1;

        // A data row made from the grid's template takes its looks and its cells' handlers and editors (its own handlers are the template's).
        internal DataRow CreateFromTemplate(GridControl g)
        {
            var r = new DataRow();
            r.template = this;
            r.grid = g;
            r.BackColor = OwnBackColor; r.ForeColor = OwnForeColor;
            if (OwnFont != null) r.Font = OwnFont;
            r.HorizontalAlignment = HorizontalAlignment; r.VerticalAlignment = VerticalAlignment;
            r.WordWrap = WordWrap; r.Trimming = Trimming; r.ReadOnly = ReadOnly; r.Visible = Visible;
            r.MinHeight = MinHeight; r.MaxHeight = MaxHeight; r.AutoHeightMode = AutoHeightMode; r.FitHeightToEditors = FitHeightToEditors;
            if (RowSelector.GetType() == typeof(RowSelector)) r.RowSelector.CopyHandlersFrom(RowSelector);
            else
                r.RowSelector = RowSelector;
            return r;
        }

        internal override void OnCellCreated(Cell cell)
        {
            if (template == null) return;
            template.grid = grid;
            foreach (var tc in template.CellItems)
                if (tc.ParentColumn == cell.ParentColumn)
                {
                    cell.CopyHandlersFrom(tc);
                    if (tc.OwnEditor != null) cell.CellEditorManager = tc.OwnEditor;
                    if (!tc.OwnBackColor.IsEmpty) cell.BackColor = tc.OwnBackColor;
                    if (!tc.OwnForeColor.IsEmpty) cell.ForeColor = tc.OwnForeColor;
                    if (tc.Value != null) cell.SetValueSilently(tc.Value);
                }
        }
        internal override void OnEditCanceled() { if (grid != null && grid.DataRows.IsNew(this)) grid.DataRows.Remove(this); }
        internal override void OnEditEnded() => grid?.DataRows.Committed(this);
    }

    public class ColumnManagerRow : CellRow
    {
        public ColumnManagerRow() { CanBeCurrent = false; }
        protected override Cell CreateCell(Column column) => new ColumnManagerCell(column);
        public bool AllowSort { get; set; } = true;
        public bool AllowColumnReorder { get; set; } = true;
        public bool AllowColumnResize { get; set; } = true;
    }

    public class InsertionRow : CellRow
    {
        public InsertionRow() { }
        public InsertionRow(RowSelector rowSelector) : base(rowSelector) { }
        protected override Cell CreateCell(Column column) => new InsertionCell(column);
        // Ending the edit of the insertion row adds its values as a new data row and clears it.
        internal override void OnEditEnded()
        {
            if (grid == null) return;
            bool any = false;
            foreach (var c in CellItems) if (c.Value != null && !(c.Value is string s && s.Length == 0)) any = true;
            if (!any) return;
            var r = grid.DataRows.AddNew();
            for (int i = 0; i < CellItems.Count && i < r.CellItems.Count; i++) r.CellItems[i].Value = CellItems[i].Value;
            r.EndEdit();
            foreach (var c in CellItems) c.SetValueSilently(null);
        }
        internal override void OnEditCanceled() { foreach (var c in CellItems) c.SetValueSilently(null); grid?.ElementChanged(); }
    }

    public class SummaryRow : CellRow
    {
        public SummaryRow() { CanBeCurrent = false; }
        protected override Cell CreateCell(Column column) => new SummaryCell(column);
    }

    public class ValueRow : CellRow
    {
        public ValueRow() { CanBeCurrent = false; }
        protected override Cell CreateCell(Column column) => new ValueCell(column);
    }

    /// <summary>A row of filter cells: each holds a value that the data rows of its column must equal.</summary>
    public class FilterRow : CellRow
    {
        public FilterRow() { }
        protected override Cell CreateCell(Column column) => new FilterCell(column);
        public void ApplyFilters()
        {
            if (grid == null) return;
            foreach (DataRow r in grid.DataRows)
            {
                bool show = true;
                foreach (FilterCell f in CellItems)
                    if (!f.Matches(r.Cells[f.ParentColumn].Value)) show = false;
                r.Visible = show;
            }
        }
        internal override void OnEditEnded() => ApplyFilters();
        public void FillFilters() { foreach (FilterCell f in CellItems) f.FillFilterList(); }
    }

    public class GroupManagerRow : CellRow
    {
        public GroupManagerRow() { CanBeCurrent = true; }
        /// <summary>The group's title: %GROUPTITLE%, %GROUPKEY% and %DATAROWCOUNT% stand for the group's values.</summary>
        public string TitleFormat { get; set; } = "%GROUPTITLE%: %GROUPKEY% (%DATAROWCOUNT%)";
        internal override string DisplayText
        {
            get
            {
                var g = ParentGroup;
                if (g == null) return TitleFormat;
                var o = System.Text.RegularExpressions.RegexOptions.IgnoreCase;
                var t = System.Text.RegularExpressions.Regex.Replace(TitleFormat, "%GROUPTITLE%", m => g.Title ?? "", o);
                t = System.Text.RegularExpressions.Regex.Replace(t, "%GROUPKEY%", m => Convert.ToString(g.Key), o);
                t = System.Text.RegularExpressions.Regex.Replace(t, "%DATAROWCOUNT%", m => g.GetSortedDataRows(true).Count.ToString(), o);
                return (g.Collapsed ? "[+] " : "[-] ") + t;
            }
        }
    }

    public class TextRow : Row
    {
        string text = "";
        public TextRow() { CanBeCurrent = false; }
        public TextRow(string text) : this() { this.text = text; }
        public string Text { get => text; set { text = value; Changed(); } }
        internal override string DisplayText => text;
    }

    public class SpacerRow : Row
    {
        public SpacerRow() { CanBeCurrent = false; }
        internal override string DisplayText => "";
    }

    /// <summary>The row that shows which columns the rows are grouped by.</summary>
    public class GroupByRow : Row
    {
        internal const string Prefix = "Grouped by: ", Separator = "  |  ";
        public GroupByRow() { CanBeCurrent = false; }
        public class GroupByCell : VisualGridElement
        {
            internal GroupByCell(string title, Rectangle r) { Title = title; DisplayRectangle = r; }
            public string Title { get; }
            /// <summary>Where the title is shown, in the grid's coordinates.</summary>
            public Rectangle DisplayRectangle { get; }
        }
        List<string> Titles()
        {
            var titles = new List<string>();
            if (grid != null) foreach (Group g in grid.GroupTemplates) titles.Add(grid.Columns[g.GroupBy]?.Title ?? g.GroupBy);
            return titles;
        }
        public GroupByCell[] GetCells()
        {
            var titles = Titles();
            var list = new List<GroupByCell>();
            if (grid != null)
            {
                var rects = grid.GroupByTitleRectangles(this, titles);
                for (int i = 0; i < titles.Count; i++) list.Add(new GroupByCell(titles[i], rects[i]));
            }
            return list.ToArray();
        }
        internal override string DisplayText
        {
            get
            {
                var titles = Titles();
                return titles.Count == 0 ? "Drag a column header here to group by that column." : Prefix + string.Join(Separator, titles);
            }
        }
    }

    /// <summary>A group of data rows sharing one value of the column named by GroupBy.</summary>
    public class Group : GridElement
    {
        internal readonly List<DataRow> rows = new List<DataRow>();
        internal readonly GroupList groups = new GroupList();
        internal Group parent;
        bool collapsed;

        public Group() { HeaderRows = new RowList(null, this); FooterRows = new RowList(null, this); }
        public string GroupBy { get; set; }
        public object Key { get; internal set; }
        public string Title { get; internal set; }
        public string GroupByRowTitle => Title;
        public int Level { get; internal set; }
        public RowList HeaderRows { get; }
        public RowList FooterRows { get; }
        public GroupList Groups => groups;
        public bool Collapsed { get => collapsed; set { collapsed = value; grid?.ElementChanged(); } }
        public void Collapse() => Collapsed = true;
        public void Expand() => Collapsed = false;
        public ReadOnlyDataRowList GetSortedDataRows(bool recursive)
        {
            var l = new List<DataRow>();
            Collect(l, recursive);
            return new ReadOnlyDataRowList(l);
        }
        void Collect(List<DataRow> l, bool recursive)
        {
            l.AddRange(rows);
            if (recursive) foreach (Group g in groups) g.Collect(l, true);
        }
        internal Group CloneTemplate()
        {
            var g = new Group { GroupBy = GroupBy };
            g.CopyHandlersFrom(this);
            return g;
        }
    }

    public class GroupAddedEventArgs : EventArgs
    {
        public GroupAddedEventArgs(Group group) { Group = group; }
        public Group Group { get; }
    }

    public class LeavingEditEventArgs : CancelEventArgs
    {
        public LeavingEditEventArgs(object newValue) { NewValue = newValue; }
        public object NewValue { get; set; }
    }
    public delegate void LeavingEditEventHandler(object sender, LeavingEditEventArgs e);

    public class RowValidationErrorEventArgs : EventArgs
    {
        public RowValidationErrorEventArgs(Exception ex) { Exception = ex; }
        public Exception Exception { get; }
        public bool CancelEdit { get; set; }
    }
    public delegate void RowValidationErrorEventHandler(object sender, RowValidationErrorEventArgs e);
}
