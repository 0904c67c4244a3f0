// Stand-in for the Xceed grid library: the grid control. It holds the columns and rows (the model the
// program reads and writes) and shows them in a hosted DataGridView, where the user selects, sorts and edits.
// Only the members the program calls.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Xceed.Grid.Collections;
using Xceed.Grid.Editors;

namespace Xceed.Grid
{
    public delegate void GroupAddedEventHandler(object sender, GroupAddedEventArgs e);

    public partial class GridControl : UserControl, ISupportInitialize
    {
        readonly DataGridView view;
        DataRow template;
        Row currentRow;
        Column currentColumn;
        int initLevel;
        bool dirty, posted, syncing, groupsDirty = true;
        List<Row> shown = new List<Row>();
        VisualGridElementStyleList rowStyles;
        int firstShownRow = -1;
        int firstShownColumn = -1;

        public GridControl()
        {
            Columns = new ColumnList(this);
            DataRows = new DataRowList(this);
            FixedHeaderRows = new RowList(this, null);
            FixedFooterRows = new RowList(this, null);
            HeaderRows = new RowList(this, null);
            FooterRows = new RowList(this, null);
            SortedColumns = new SortedColumnList(this);
            SelectedRows = new SelectedRowList(this);
            Groups = new GroupList();
            GroupTemplates = new GroupList { grid = this };
            RowSelectorPane = new RowSelectorPane { grid = this };
            DataRowTemplate = new DataRow();
            view = new DataGridView
            {
                Dock = DockStyle.Fill,
                AllowUserToAddRows = false,
                AllowUserToDeleteRows = false,
                AllowUserToResizeRows = false,
                AutoGenerateColumns = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect,
                MultiSelect = true,
                EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2,
                BorderStyle = BorderStyle.None,
                BackgroundColor = SystemColors.Window,
                RowHeadersWidth = 20,
                AllowDrop = true,
            };
            Controls.Add(view);
            HookView();
        }

        // ---- the model ----
        public ColumnList Columns { get; }
        public DataRowList DataRows { get; }
        public RowList FixedHeaderRows { get; }
        public RowList FixedFooterRows { get; }
        public RowList HeaderRows { get; }
        public RowList FooterRows { get; }
        public SortedColumnList SortedColumns { get; }
        public SelectedRowList SelectedRows { get; }
        public RowSelectorPane RowSelectorPane { get; }
        public FixedColumnSplitter FixedColumnSplitter { get; } = new FixedColumnSplitter();
        public GroupList GroupTemplates { get; }
        GroupList groups;
        public GroupList Groups { get { EnsureGroups(); return groups; } private set => groups = value; }

        public DataRow DataRowTemplate
        {
            get => template;
            set { template = value ?? new DataRow(); template.Attach(this); ElementChanged(); }
        }

        public bool SingleClickEdit { get; set; }
        bool readOnly;
        public bool ReadOnly { get => readOnly; set { if (readOnly == value) return; readOnly = value; ElementChanged(); } }
        public bool AllowCellNavigation { get; set; } = true;
        public bool HideSelection { get; set; }
        public bool OverrideUIStyle { get; set; }
        public Xceed.UI.UIStyle UIStyle { get; set; }
        public StringTrimming Trimming { get; set; }
        public bool WordWrap { get; set; }
        public HorizontalAlignment HorizontalAlignment { get; set; }
        public VerticalAlignment VerticalAlignment { get; set; }
        public ContentAlignment BackgroundImageAlignment { get; set; }
        System.Windows.Forms.SelectionMode selectionMode = System.Windows.Forms.SelectionMode.MultiExtended;
        public System.Windows.Forms.SelectionMode SelectionMode
        {
            get => selectionMode;
            set { selectionMode = value; view.MultiSelect = value == System.Windows.Forms.SelectionMode.MultiSimple || value == System.Windows.Forms.SelectionMode.MultiExtended; }
        }
        public Color SelectionBackColor { get => view.DefaultCellStyle.SelectionBackColor; set => view.DefaultCellStyle.SelectionBackColor = value; }
        public Color SelectionForeColor { get => view.DefaultCellStyle.SelectionForeColor; set => view.DefaultCellStyle.SelectionForeColor = value; }
        public Color InactiveSelectionBackColor { get; set; }
        public Color InactiveSelectionForeColor { get; set; }
        public Color GridLineColor { get => view.GridColor; set => view.GridColor = value; }
        GridScrollBars scrollBars = GridScrollBars.Both;
        public GridScrollBars ScrollBars
        {
            get => scrollBars;
            set
            {
                scrollBars = value;
                view.ScrollBars = (System.Windows.Forms.ScrollBars)value;
            }
        }
        public new bool Focused => base.Focused || view.Focused || (EditorControl != null && EditorControl.ContainsFocus);

        public void BeginInit() => initLevel++;
        public void EndInit() { if (--initLevel <= 0) { initLevel = 0; ElementChanged(); } }

        /// <summary>Empties the grid: its rows, columns, groups and selection.</summary>
        public void Clear()
        {
            EndCellEdit(EditedCell, false);
            DataRows.Clear();
            Columns.Clear();
            GroupTemplates.Clear();
            SelectedRows.Clear();
            SetCurrent(null, null);
        }

        /// <summary>The data rows in the order they are shown: grouped, then sorted on the sorted columns.</summary>
        public ReadOnlyDataRowList GetSortedDataRows(bool recursive)
        {
            EnsureGroups();
            if (groups.Count == 0) return new ReadOnlyDataRowList(SortedRows());
            var l = new List<DataRow>();
            foreach (Group g in groups) l.AddRange(g.GetSortedDataRows(true));
            return new ReadOnlyDataRowList(l);
        }

        List<DataRow> SortedRows()
        {
            var l = new List<DataRow>(DataRows);
            if (SortedColumns.Count == 0) return l;
            var keys = new List<Column>(SortedColumns);
            var pos = new Dictionary<DataRow, int>();
            for (int i = 0; i < l.Count; i++) pos[l[i]] = i;
            l.Sort((a, b) =>
            {
                foreach (var c in keys)
                {
                    int r = SummaryCell.Comparer.Compare(a.Cells[c]?.Value, b.Cells[c]?.Value);
                    if (r != 0) return c.SortDirection == SortDirection.Descending ? -r : r;
                }
                return pos[a].CompareTo(pos[b]);
            });
            return l;
        }

        // Groups the rows on the group templates' columns; groups already made keep their rows, footers and state.
        void EnsureGroups()
        {
            if (!groupsDirty) return;
            groupsDirty = false;
            var old = new Dictionary<string, Group>();
            CollectGroups(groups, "", old);
            var templates = new List<Group>(GroupTemplates);
            var built = new List<Group>();
            var added = new List<Group>();
            foreach (DataRow r in DataRows) r.parentGroup = null;
            if (templates.Count > 0) Partition(SortedRows(), templates, 0, null, "", old, built, added);
            groups.items.Clear();
            groups.items.AddRange(built);
            foreach (var g in added) GroupAdded?.Invoke(this, new GroupAddedEventArgs(g));
            if (templates.Count > 0 || old.Count > 0) GroupingUpdated?.Invoke(this, EventArgs.Empty);
        }
        static void CollectGroups(GroupList list, string path, Dictionary<string, Group> into)
        {
            foreach (Group g in list) { var p = path + "\u0001" + Convert.ToString(g.Key); into[p] = g; CollectGroups(g.groups, p, into); }
        }
        void Partition(List<DataRow> rows, List<Group> templates, int level, Group parent, string path, Dictionary<string, Group> old, List<Group> into, List<Group> added)
        {
            var t = templates[level];
            var col = Columns[t.GroupBy];
            var byKey = new Dictionary<string, List<DataRow>>();
            var keys = new List<object>();
            foreach (var r in rows)
            {
                var k = col == null ? null : r.Cells[col]?.Value;
                var ks = Convert.ToString(k);
                if (!byKey.TryGetValue(ks, out var l)) { byKey[ks] = l = new List<DataRow>(); keys.Add(k); }
                l.Add(r);
            }
            keys.Sort(SummaryCell.Comparer.Compare);
            if (col != null && col.SortDirection == SortDirection.Descending) keys.Reverse();
            foreach (var k in keys)
            {
                var p = path + "\u0001" + Convert.ToString(k);
                if (!old.TryGetValue(p, out var g))
                {
                    g = t.CloneTemplate();
                    g.HeaderRows.Add(new GroupManagerRow());
                    added.Add(g);
                }
                g.grid = this;
                g.HeaderRows.Attach(this);
                g.FooterRows.Attach(this);
                g.groups.grid = null;
                g.Key = k; g.Title = col?.Title ?? t.GroupBy; g.Level = level; g.parent = parent;
                g.rows.Clear(); g.groups.items.Clear();
                var members = byKey[Convert.ToString(k)];
                if (level + 1 < templates.Count) Partition(members, templates, level + 1, g, p, old, g.groups.items, added);
                else { g.rows.AddRange(members); foreach (var r in members) r.parentGroup = g; }
                into.Add(g);
            }
        }

        // ---- current row, cell and column ----
        public Row CurrentRow { get => currentRow; set => SetCurrent(value, currentColumn); }
        public Column CurrentColumn { get => currentColumn; set => SetCurrent(currentRow, value); }
        public Cell CurrentCell
        {
            get => (currentRow as CellRow)?.Cells[currentColumn];
            set { if (value == null) SetCurrent(currentRow, null); else SetCurrent(value.ParentRow, value.ParentColumn); }
        }

        internal void SetCurrent(Row row, Column col)
        {
            if (row != null && col == null && row is CellRow) col = Columns.GetColumnAtDisplayableIndex(0);
            if (row == currentRow && col == currentColumn) return;
            if (EditedCell != null) EndCellEdit(EditedCell, true);
            bool rowChanged = row != currentRow, colChanged = col != currentColumn;
            if (rowChanged && currentRow is InsertionRow ir && ir.IsBeingEdited) ir.EndEdit();
            currentRow = row;
            currentColumn = col;
            if (!syncing) SyncCurrent();
            if (rowChanged) CurrentRowChanged?.Invoke(this, EventArgs.Empty);
            if (colChanged) CurrentColumnChanged?.Invoke(this, EventArgs.Empty);
            CurrentCellChanged?.Invoke(this, EventArgs.Empty);
        }

        internal void RowsRemoved(HashSet<Row> rows)
        {
            if (EditedCell != null && rows.Contains(EditedCell.ParentRow)) EndCellEdit(EditedCell, false);
            SelectedRows.RemoveAll(rows);
            if (currentRow != null && rows.Contains(currentRow)) SetCurrent(null, currentColumn);
        }

        internal void RowRemoved(Row row)
        {
            if (EditedCell?.ParentRow == row) EndCellEdit(EditedCell, false);
            SelectedRows.Remove(row);
            if (currentRow == row) SetCurrent(null, currentColumn);
        }

        // ---- notifications from the model ----
        internal void OnDataRowsChanged()
        {
            groupsDirty = true;
            ElementChanged();
            DataRowsChanged?.Invoke(this, EventArgs.Empty);
        }
        internal void SortingChanged()
        {
            groupsDirty = true;
            ElementChanged();
            SortedColumnsChanged?.Invoke(this, EventArgs.Empty);
            Sorted?.Invoke(this, EventArgs.Empty);
        }
        internal void OnSelectedRowsChanged()
        {
            if (!syncing) SyncSelection();
            SelectedRowsChanged?.Invoke(this, EventArgs.Empty);
        }
        internal void ElementChanged()
        {
            dirty = true;
            if (posted || initLevel > 0 || !IsHandleCreated) return;
            posted = true;
            BeginInvoke((MethodInvoker)SyncNow);
        }
        internal void TemplatesChanged() { groupsDirty = true; ElementChanged(); }

        /// <summary>Applies the style sheet's data row styles to the data rows in turn.</summary>
        public void ApplyStyleSheet(StyleSheet styleSheet)
        {
            if (styleSheet == null) return;
            rowStyles = styleSheet.DataRows;
            var g = styleSheet.Grid;
            if (g.Font != null) Font = g.Font;
            if (!g.BackColor.IsEmpty) view.BackgroundColor = g.BackColor;
            if (!g.GridLineColor.IsEmpty) GridLineColor = g.GridLineColor;
            var h = styleSheet.ColumnManagerRow;
            if (h.Font != null) view.ColumnHeadersDefaultCellStyle.Font = h.Font;
            if (!h.BackColor.IsEmpty) view.ColumnHeadersDefaultCellStyle.BackColor = h.BackColor;
            if (!h.ForeColor.IsEmpty) view.ColumnHeadersDefaultCellStyle.ForeColor = h.ForeColor;
            if (!styleSheet.RowSelectorPane.BackColor.IsEmpty) RowSelectorPane.BackColor = styleSheet.RowSelectorPane.BackColor;
            insertionStyle = styleSheet.InsertionRow;
            groupStyle = styleSheet.GroupManagerRow;
            view.EnableHeadersVisualStyles = false;
            ElementChanged();
        }
        VisualGridElementStyle insertionStyle, groupStyle;

        /// <summary>Scrolls the view all the way to the left.</summary>
        public new void Scroll(ScrollDirection direction)
        {
            if (dirty) SyncNow();
            // The direction argument is never read: this stub always scrolls to the first shown
            // column, where the library's Scroll moves the grid the way the given direction names.
            var c = FirstVisibleViewColumn();
            if (c >= 0) try { view.FirstDisplayedScrollingColumnIndex = c; } catch (InvalidOperationException) { }
        }

        // ---- events ----
        public event EventHandler CurrentRowChanged;
        public event EventHandler CurrentCellChanged;
        public event EventHandler CurrentColumnChanged;
        public event EventHandler SelectedRowsChanged;
        public event EventHandler SortedColumnsChanged;
        public event EventHandler Sorted;
        public event EventHandler DataRowsChanged;
        public event EventHandler FirstVisibleRowChanged;
        public event EventHandler FirstVisibleColumnChanged;
        public event GroupAddedEventHandler GroupAdded;
        public event EventHandler GroupingUpdated;
    }

    public static class Licenser
    {
        /// <summary>
        /// The key is only stored here and never checked, unlike the library's Licenser, which
        /// checks the key before its grid controls can be used.
        /// </summary>
        public static string LicenseKey { get; set; }
    }
}
