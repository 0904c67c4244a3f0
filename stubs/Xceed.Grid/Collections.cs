// Stand-in for the Xceed grid library: the collections of columns, rows, cells, groups and selections.
// Only the members the program calls.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Xceed.Grid.Collections
{
    /// <summary>A collection that holds rows, so that a row can find and leave the list that holds it.</summary>
    internal interface IRowOwner
    {
        int IndexOf(Row row);
        void RemoveRow(Row row);
    }

    public class ReadOnlyDataRowList : IEnumerable<DataRow>
    {
        protected readonly List<DataRow> items;
        internal ReadOnlyDataRowList(List<DataRow> rows) { items = rows; }
        public int Count => items.Count;
        public DataRow this[int index] => items[index];
        public int IndexOf(Row row) => row is DataRow d ? items.IndexOf(d) : -1;
        public IEnumerator<DataRow> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    /// <summary>The grid's data rows, in the order they were added.</summary>
    public class DataRowList : ReadOnlyDataRowList, IRowOwner
    {
        readonly GridControl grid;
        readonly HashSet<DataRow> added = new HashSet<DataRow>();
        internal DataRowList(GridControl grid) : base(new List<DataRow>()) { this.grid = grid; }

        /// <summary>Adds a row made from the grid's DataRowTemplate, in edit until its EndEdit.</summary>
        public DataRow AddNew()
        {
            var r = grid.DataRowTemplate.CreateFromTemplate(grid);
            Insert(r, items.Count);
            added.Add(r);
            r.SetEditing(true);
            return r;
        }
        public void Add(DataRow row) => Insert(row, items.Count);
        void Insert(DataRow row, int index)
        {
            row.owner = this;
            row.Attach(grid);
            items.Insert(Math.Max(0, Math.Min(index, items.Count)), row);
            grid.OnDataRowsChanged();
        }
        internal bool IsNew(DataRow row) => added.Contains(row);
        internal void Committed(DataRow row) { if (added.Remove(row)) grid.OnDataRowsChanged(); }
        public void Remove(DataRow row)
        {
            if (!items.Remove(row)) return;
            added.Remove(row);
            row.owner = null;
            grid.RowRemoved(row);
            grid.OnDataRowsChanged();
        }
        public void Clear()
        {
            if (items.Count == 0) return;
            var removed = new HashSet<Row>(items);
            foreach (var r in items) r.owner = null;
            items.Clear();
            grid.RowsRemoved(removed);
            added.Clear();
            grid.OnDataRowsChanged();
        }
        void IRowOwner.RemoveRow(Row row) { if (row is DataRow d) Remove(d); }
    }

    /// <summary>Fixed header or footer rows of the grid, or header or footer rows of a group.</summary>
    public class RowList : IEnumerable<Row>, IRowOwner
    {
        readonly List<Row> items = new List<Row>();
        internal GridControl grid;
        readonly Group group;
        internal RowList(GridControl grid, Group group) { this.grid = grid; this.group = group; }

        public int Count => items.Count;
        public Row this[int index] => items[index];
        public void Add(Row row) => Insert(items.Count, row);
        public void Insert(int index, Row row)
        {
            row.owner = this;
            row.parentGroup = group;
            if (grid != null) row.Attach(grid);
            items.Insert(Math.Max(0, Math.Min(index, items.Count)), row);
            grid?.ElementChanged();
        }
        public int IndexOf(Row row) => items.IndexOf(row);
        public void Remove(Row row)
        {
            if (!items.Remove(row)) return;
            row.owner = null;
            grid?.RowRemoved(row);
            grid?.ElementChanged();
        }
        public void RemoveAt(int index) => Remove(items[index]);
        public void Clear() { foreach (var r in items.ToArray()) Remove(r); }
        internal void Attach(GridControl g) { grid = g; foreach (var r in items) r.Attach(g); }
        void IRowOwner.RemoveRow(Row row) => Remove(row);
        public IEnumerator<Row> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    /// <summary>A row's cells, one a column, reached by index, by field name or by column.</summary>
    public class CellList : IEnumerable<Cell>
    {
        readonly CellRow row;
        internal CellList(CellRow row) { this.row = row; }
        public int Count => row.CellItems.Count;
        public Cell this[int index] => row.CellItems[index];
        public Cell this[string fieldName]
        {
            get
            {
                var cells = row.CellItems;
                foreach (var c in cells) if (c.FieldName == fieldName) return c;
                foreach (var c in cells) if (string.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase)) return c;
                return null;
            }
        }
        public Cell this[Column column] { get { foreach (var c in row.CellItems) if (c.ParentColumn == column) return c; return null; } }
        public IEnumerator<Cell> GetEnumerator() => row.CellItems.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => row.CellItems.GetEnumerator();
    }

    /// <summary>The grid's columns, in the order they were added; the order they are shown in is kept apart.</summary>
    public class ColumnList : IEnumerable<Column>
    {
        readonly GridControl grid;
        readonly List<Column> items = new List<Column>();
        readonly List<Column> order = new List<Column>();   // the order the columns are shown in
        internal int Version;
        internal ColumnList(GridControl grid) { this.grid = grid; }

        public int Count => items.Count;
        public Column this[int index] => items[index];
        public Column this[string fieldName]
        {
            get
            {
                foreach (var c in items) if (c.FieldName == fieldName) return c;
                foreach (var c in items) if (string.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase)) return c;
                return null;
            }
        }
        public void Add(Column column)
        {
            if (column.grid != null && column.grid != grid) column.grid.Columns.Remove(column);
            if (items.Contains(column)) return;
            column.grid = grid;
            items.Add(column);
            int vi = column.visibleIndex;
            order.Insert(vi >= 0 && vi <= order.Count ? vi : order.Count, column);
            Changed();
            if (column.SortDirection != SortDirection.None) grid.SortedColumns.Add(column, column.SortDirection == SortDirection.Ascending);
        }
        public void AddRange(Column[] columns) { foreach (var c in columns) Add(c); }
        internal void Remove(Column column)
        {
            if (!items.Remove(column)) return;
            order.Remove(column);
            grid.SortedColumns.Remove(column);
            column.grid = null;
            Changed();
        }
        public void Clear()
        {
            foreach (var c in items) c.grid = null;
            items.Clear();
            order.Clear();
            grid.SortedColumns.Clear();
            Changed();
        }
        public int IndexOf(Column column) => items.IndexOf(column);
        public int IndexOf(string fieldName) => items.IndexOf(this[fieldName]);

        internal List<Column> ShownOrder
        {
            get
            {
                var l = new List<Column>();
                foreach (var c in order) if (c.Fixed) l.Add(c);
                foreach (var c in order) if (!c.Fixed) l.Add(c);
                return l;
            }
        }
        internal int VisibleIndexOf(Column c) => ShownOrder.IndexOf(c);
        internal int DisplayableIndexOf(Column c) => Displayable.IndexOf(c);
        List<Column> Displayable { get { var l = ShownOrder; l.RemoveAll(c => !c.Visible); return l; } }
        internal void MoveTo(Column c, int index)
        {
            if (!order.Remove(c)) return;
            order.Insert(Math.Max(0, Math.Min(index, order.Count)), c);
            grid.ElementChanged();
            foreach (var x in items) x.RaiseVisibleIndexChanged();
        }
        internal void SetOrder(List<Column> shown)
        {
            if (shown.Count != order.Count) return;
            order.Clear();
            order.AddRange(shown);
            grid.ElementChanged();
            foreach (var x in items) x.RaiseVisibleIndexChanged();
        }
        public int DisplayableColumnCount => Displayable.Count;
        public Column GetColumnAtDisplayableIndex(int index) { var l = Displayable; return index >= 0 && index < l.Count ? l[index] : null; }
        public Column GetColumnAtVisibleIndex(int index) { var l = ShownOrder; return index >= 0 && index < l.Count ? l[index] : null; }

        void Changed() { Version++; grid.ElementChanged(); }
        public IEnumerator<Column> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    /// <summary>The columns the data rows are sorted on, first key first.</summary>
    public class SortedColumnList : IEnumerable<Column>
    {
        readonly GridControl grid;
        readonly List<Column> items = new List<Column>();
        internal SortedColumnList(GridControl grid) { this.grid = grid; }

        public int Count => items.Count;
        public Column this[int index] => items[index];
        public void Add(Column column) => Add(column, true);
        public void Add(Column column, bool ascending) => SetDirection(column, ascending ? SortDirection.Ascending : SortDirection.Descending);
        public void Add(string fieldName) => Add(grid.Columns[fieldName], true);
        public void Add(string fieldName, bool ascending) => Add(grid.Columns[fieldName], ascending);
        internal void Remove(Column column) { if (column != null && items.Contains(column)) SetDirection(column, SortDirection.None); }
        public void Clear()
        {
            if (items.Count == 0) return;
            foreach (var c in items.ToArray()) c.SetSort(SortDirection.None);
            items.Clear();
            grid.SortingChanged();
        }
        internal void SetDirection(Column column, SortDirection direction, bool notify = true)
        {
            if (column == null) return;
            if (direction == SortDirection.None) items.Remove(column);
            else if (!items.Contains(column)) items.Add(column);
            column.SetSort(direction);
            if (notify) grid.SortingChanged();
        }
        public IEnumerator<Column> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    /// <summary>The rows the user or the code has selected.</summary>
    public class SelectedRowList : IEnumerable<Row>
    {
        readonly GridControl grid;
        internal readonly List<Row> items = new List<Row>();
        internal SelectedRowList(GridControl grid) { this.grid = grid; }

        public int Count => items.Count;
        public Row this[int index] => items[index];
        internal bool Contains(Row row) => items.Contains(row);
        public void Add(Row row) { if (row == null || items.Contains(row)) return; items.Add(row); grid.OnSelectedRowsChanged(); }
        internal void Remove(Row row) { if (items.Remove(row)) grid.OnSelectedRowsChanged(); }
        public void Clear() { if (items.Count == 0) return; items.Clear(); grid.OnSelectedRowsChanged(); }
        internal void RemoveAll(HashSet<Row> rows) { if (items.RemoveAll(rows.Contains) > 0) grid.OnSelectedRowsChanged(); }
        internal void Set(List<Row> rows)
        {
            if (rows.Count == items.Count && rows.TrueForAll(items.Contains)) return;
            items.Clear(); items.AddRange(rows);
            grid.OnSelectedRowsChanged();
        }
        public IEnumerator<Row> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    /// <summary>The grid's groups, a group's sub-groups, or the grid's group templates.</summary>
    public class GroupList : IEnumerable<Group>
    {
        internal readonly List<Group> items = new List<Group>();
        internal GridControl grid;
        public int Count => items.Count;
        public Group this[int index] => items[index];
        public void Add(Group group) { items.Add(group); grid?.TemplatesChanged(); }
        public void Remove(Group group) { if (items.Remove(group)) grid?.TemplatesChanged(); }
        public void Clear() { if (items.Count == 0) return; items.Clear(); grid?.TemplatesChanged(); }
        public int IndexOf(Group group) => items.IndexOf(group);
        public IEnumerator<Group> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    /// <summary>The styles a style sheet applies in turn to the data rows.</summary>
    public class VisualGridElementStyleList : IEnumerable<VisualGridElementStyle>
    {
        readonly List<VisualGridElementStyle> items = new List<VisualGridElementStyle>();
        public int Count => items.Count;
        public VisualGridElementStyle this[int index] => items[index];
        public void Add(VisualGridElementStyle style) => items.Add(style);
        public void Clear() => items.Clear();
        public IEnumerator<VisualGridElementStyle> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }
}
