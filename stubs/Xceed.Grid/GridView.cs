// Stand-in for the Xceed grid library: how the GridControl shows its model in the hosted DataGridView,
// and how the user's clicks, keys, sorting and edits there come back as the grid's events.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using Xceed.Grid.Editors;

namespace Xceed.Grid
{
    public partial class GridControl
    {
        internal Cell EditedCell { get; private set; }
        internal Control EditorControl { get; private set; }
        Cell hoverCell;
        Row hoverRow;

        protected override void OnContextMenuStripChanged(EventArgs e)
        {
            base.OnContextMenuStripChanged(e);
            view.ContextMenuStrip = ContextMenuStrip;
        }

        protected override void OnFontChanged(EventArgs e)
        {
            base.OnFontChanged(e);
            ElementChanged();   // row heights follow the font
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            dirty = true;
            SyncNow();
        }

        void SyncNow()
        {
            posted = false;
            if (!dirty || syncing || IsDisposed) return;
            if (view.IsCurrentCellInEditMode || EditorControl != null) return;   // synced when the edit ends
            dirty = false;
            syncing = true;
            try { Sync(); }
            finally { syncing = false; }
        }

        // The whole model into the view: columns, then the rows in the order they are shown.
        void Sync()
        {
            EnsureGroups();
            // columns: one view column a model column, in the order they are shown (fixed ones first)
            var cols = Columns.ShownOrder;
            bool same = view.Columns.Count == cols.Count;
            for (int i = 0; same && i < cols.Count; i++) same = view.Columns[i].Tag == cols[i];
            if (!same)
            {
                view.Rows.Clear();
                view.Columns.Clear();
                foreach (var c in cols)
                    view.Columns.Add(new DataGridViewTextBoxColumn { Tag = c, SortMode = DataGridViewColumnSortMode.Programmatic });
            }
            ColumnManagerRow header = HeaderRow();
            for (int i = 0; i < cols.Count; i++)
            {
                var c = cols[i]; var vc = view.Columns[i];
                vc.HeaderText = c.Title;
                vc.Visible = c.Visible;
                vc.Width = Math.Max(vc.MinimumWidth, c.Width);
                vc.HeaderCell.SortGlyphDirection = c.SortDirection == SortDirection.Ascending ? SortOrder.Ascending : c.SortDirection == SortDirection.Descending ? SortOrder.Descending : SortOrder.None;
                if (!c.OwnBackColor.IsEmpty) vc.DefaultCellStyle.BackColor = c.OwnBackColor;
                if (!c.OwnForeColor.IsEmpty) vc.DefaultCellStyle.ForeColor = c.OwnForeColor;
                if (c.OwnFont != null) vc.DefaultCellStyle.Font = c.OwnFont;
                var align = c.HorizontalAlignment != HorizontalAlignment.Default ? c.HorizontalAlignment : HorizontalAlignment;
                vc.DefaultCellStyle.Alignment = align == HorizontalAlignment.Right ? DataGridViewContentAlignment.MiddleRight
                    : align == HorizontalAlignment.Center ? DataGridViewContentAlignment.MiddleCenter : DataGridViewContentAlignment.MiddleLeft;
            }
            for (int i = cols.Count - 1; i >= 0; i--) if (!cols[i].Fixed) view.Columns[i].Frozen = false;
            for (int i = 0; i < cols.Count; i++) if (cols[i].Fixed) view.Columns[i].Frozen = true;
            view.ColumnHeadersVisible = header != null;
            if (header != null)
            {
                if (header.OwnFont != null) view.ColumnHeadersDefaultCellStyle.Font = header.OwnFont;
                view.AllowUserToResizeColumns = header.AllowColumnResize;
                view.AllowUserToOrderColumns = header.AllowColumnReorder;
            }
            view.RowHeadersVisible = RowSelectorPane.Visible;
            if (!RowSelectorPane.OwnBackColor.IsEmpty) { view.EnableHeadersVisualStyles = false; view.RowHeadersDefaultCellStyle.BackColor = RowSelectorPane.OwnBackColor; }
            view.RowHeadersWidth = Math.Max(4, RowSelectorPane.Width);
            view.DefaultCellStyle.WrapMode = WordWrap ? DataGridViewTriState.True : DataGridViewTriState.False;

            shown = ShownRows();
            if (cols.Count == 0) shown.Clear();
            if (view.Rows.Count != shown.Count)
            {
                view.Rows.Clear();
                if (shown.Count > 0) view.Rows.Add(shown.Count);
            }
            int dataIndex = 0;
            for (int i = 0; i < shown.Count; i++) FillRow(view.Rows[i], shown[i], cols, shown[i] is DataRow ? dataIndex++ : -1);
            // the fixed header rows stay at the top while the rest scrolls
            int fixedCount = 0;
            foreach (Row r in FixedHeaderRows) if (shown.Contains(r)) fixedCount++;
            if (fixedCount < shown.Count) view.Rows[fixedCount].Frozen = false;
            if (fixedCount > 0 && fixedCount <= shown.Count) view.Rows[fixedCount - 1].Frozen = true;
            SyncCurrent();
            SyncSelection();
        }

        // Fixed header rows, header rows, then the data rows (grouped under their group rows), footer rows, fixed footer rows.
        List<Row> ShownRows()
        {
            var l = new List<Row>();
            foreach (Row r in FixedHeaderRows) if (r.Visible && !(r is ColumnManagerRow)) l.Add(r);
            foreach (Row r in HeaderRows) if (r.Visible && !(r is ColumnManagerRow)) l.Add(r);
            if (groups.Count == 0)
                foreach (var r in SortedRows()) { if (r.Visible) l.Add(r); }
            else
                foreach (Group g in groups) AddGroup(l, g);
            foreach (Row r in FooterRows) if (r.Visible) l.Add(r);
            foreach (Row r in FixedFooterRows) if (r.Visible) l.Add(r);
            return l;
        }
        static void AddGroup(List<Row> l, Group g)
        {
            foreach (Row r in g.HeaderRows) if (r.Visible) l.Add(r);
            if (!g.Collapsed)
            {
                foreach (var r in g.rows) if (r.Visible) l.Add(r);
                foreach (Group s in g.groups) AddGroup(l, s);
            }
            foreach (Row r in g.FooterRows) if (r.Visible && (!g.Collapsed || r.VisibleWhenCollapsed)) l.Add(r);
        }

        void FillRow(DataGridViewRow vr, Row row, List<Column> cols, int dataIndex)
        {
            vr.Tag = row;
            var rowBack = row.BackColor;
            if (rowBack.IsEmpty && dataIndex >= 0 && rowStyles != null && rowStyles.Count > 0) rowBack = rowStyles[dataIndex % rowStyles.Count].BackColor;
            var sheet = row is InsertionRow ? insertionStyle : row is GroupManagerRow ? groupStyle : null;
            if (rowBack.IsEmpty && sheet != null) rowBack = sheet.BackColor;
            if (row.Height > 0) vr.Height = Math.Max(2, row.Height);
            var cellRow = row as CellRow;
            bool editable = row is DataRow || row is InsertionRow || row is FilterRow;
            for (int j = 0; j < cols.Count; j++)
            {
                var vc = vr.Cells[j];
                Cell cell = cellRow != null && !(row is GroupManagerRow) ? cellRow.Cells[cols[j]] : null;
                if (cell != null)
                {
                    vc.Value = cell.GetDisplayText();
                    vc.ReadOnly = !editable || cell.ReadOnly;
                    vc.Style.BackColor = cell.OwnBackColor.IsEmpty ? rowBack : cell.OwnBackColor;
                    vc.Style.ForeColor = cell.OwnForeColor.IsEmpty ? row.ForeColor : cell.OwnForeColor;
                    vc.Style.Font = cell.OwnFont ?? row.OwnFont;
                }
                else
                {
                    vc.Value = "";   // the row's text is drawn across the row by RowPostPaint
                    vc.ReadOnly = true;
                    vc.Style.BackColor = rowBack.IsEmpty && !(row is DataRow) ? SystemColors.Control : rowBack;
                    vc.Style.ForeColor = row.ForeColor;
                    vc.Style.Font = row.OwnFont;
                }
            }
        }

        void SyncCurrent()
        {
            if (!IsHandleCreated || dirty) return;
            bool was = syncing; syncing = true;
            try
            {
                int r = shown.IndexOf(currentRow);
                int c = ViewIndex(currentColumn);
                if (r < 0 || r >= view.Rows.Count) { view.CurrentCell = null; return; }   // so that a click on any row makes it current
                if (c < 0 || !view.Columns[c].Visible) c = FirstVisibleViewColumn();
                if (c >= 0 && (view.CurrentCell == null || view.CurrentCell.RowIndex != r || view.CurrentCell.ColumnIndex != c))
                    view.CurrentCell = view.Rows[r].Cells[c];
            }
            catch (InvalidOperationException) { }
            finally { syncing = was; }
            SyncSelection();
        }

        int FirstVisibleViewColumn()
        {
            return ViewIndex(Columns.GetColumnAtDisplayableIndex(0));
        }
        int ViewIndex(Column c)
        {
            for (int i = 0; c != null && i < view.Columns.Count; i++) if (view.Columns[i].Tag == c) return i;
            return -1;
        }
        Column ModelColumn(int viewIndex) => viewIndex >= 0 && viewIndex < view.Columns.Count ? view.Columns[viewIndex].Tag as Column : null;

        void SyncSelection()
        {
            if (!IsHandleCreated || dirty) return;
            bool was = syncing; syncing = true;
            try
            {
                for (int i = 0; i < view.Rows.Count && i < shown.Count; i++)
                {
                    bool sel = SelectedRows.Contains(shown[i]);
                    if (view.Rows[i].Selected != sel) view.Rows[i].Selected = sel;
                }
            }
            finally { syncing = was; }
        }

        internal void BringIntoView(Row row, Cell cell)
        {
            if (dirty) SyncNow();
            int r = shown.IndexOf(row);
            if (r < 0 || !IsHandleCreated) return;
            try
            {
                if (r < view.FirstDisplayedScrollingRowIndex || r >= view.FirstDisplayedScrollingRowIndex + view.DisplayedRowCount(false))
                    view.FirstDisplayedScrollingRowIndex = r;
            }
            catch (InvalidOperationException) { }
        }

        // ---- what the view shows first ----
        public Row FirstVisibleRow
        {
            get { if (dirty) SyncNow(); int i = view.FirstDisplayedScrollingRowIndex; return i >= 0 && i < shown.Count ? shown[i] : null; }
            set { BringIntoView(value, null); int r = shown.IndexOf(value); if (r >= 0) try { view.FirstDisplayedScrollingRowIndex = r; } catch (InvalidOperationException) { } }
        }
        public Column FirstVisibleColumn
        {
            get { if (dirty) SyncNow(); return ModelColumn(view.FirstDisplayedScrollingColumnIndex) ?? Columns.GetColumnAtDisplayableIndex(0); }
            set { if (dirty) SyncNow(); int c = ViewIndex(value); if (c >= 0 && view.Columns[c].Visible) try { view.FirstDisplayedScrollingColumnIndex = c; } catch (InvalidOperationException) { } }
        }

        /// <summary>The element under a point of the grid: a cell, a row, a column header cell or the group-by row.</summary>
        public VisualGridElement GetVisualGridElementAtPoint(Point point)
        {
            if (dirty) SyncNow();
            var p = view.PointToClient(PointToScreen(point));
            return ElementAt(view.HitTest(p.X, p.Y));
        }
        VisualGridElement ElementAt(DataGridView.HitTestInfo hit)
        {
            if (hit.Type == DataGridViewHitTestType.ColumnHeader && hit.ColumnIndex >= 0)
            {
                var cm = HeaderRow();
                return (VisualGridElement)cm?.Cells[ModelColumn(hit.ColumnIndex)] ?? cm;
            }
            if (hit.RowIndex < 0 || hit.RowIndex >= shown.Count) return null;
            var row = shown[hit.RowIndex];
            if (hit.Type == DataGridViewHitTestType.RowHeader) { row.RowSelector.row = row; return row.RowSelector; }
            if (hit.ColumnIndex >= 0 && row is CellRow cr && !(row is GroupManagerRow)) return (VisualGridElement)cr.Cells[ModelColumn(hit.ColumnIndex)] ?? row;
            return row;
        }
        ColumnManagerRow HeaderRow()
        {
            foreach (Row r in FixedHeaderRows) if (r is ColumnManagerRow cm && cm.Visible) return cm;
            foreach (Row r in HeaderRows) if (r is ColumnManagerRow cm && cm.Visible) return cm;
            return null;
        }

        // ---- the view's events into the model and the grid's events ----
        void HookView()
        {
            view.CurrentCellChanged += (s, e) =>
            {
                if (syncing || view.CurrentCell == null) return;
                int r = view.CurrentCell.RowIndex, c = view.CurrentCell.ColumnIndex;
                if (r < 0 || r >= shown.Count) return;
                var row = shown[r];
                if (!row.CanBeCurrent) return;
                syncing = true;
                try { SetCurrent(row, ModelColumn(c)); }
                finally { syncing = false; }
            };
            view.SelectionChanged += (s, e) =>
            {
                if (syncing) return;
                var l = new List<Row>();
                if (SelectionMode != System.Windows.Forms.SelectionMode.None)
                    foreach (DataGridViewRow vr in view.SelectedRows)
                        if (vr.Tag is DataRow r && r.CanBeSelected) l.Insert(0, r);
                syncing = true;
                try { SelectedRows.Set(l); }
                finally { syncing = false; }
                if (SelectionMode == System.Windows.Forms.SelectionMode.None) SyncSelection();
            };
            view.ColumnHeaderMouseClick += (s, e) =>
            {
                if (e.Button != MouseButtons.Left || e.ColumnIndex < 0) return;
                var cm = HeaderRow();
                var col = ModelColumn(e.ColumnIndex);
                if (cm == null || !cm.AllowSort || !col.CanBeSorted) return;
                var next = col.SortDirection == SortDirection.Ascending ? SortDirection.Descending : SortDirection.Ascending;
                if ((ModifierKeys & Keys.Shift) == 0)
                    foreach (var other in new List<Column>(SortedColumns)) if (other != col) SortedColumns.SetDirection(other, SortDirection.None, false);
                SortedColumns.SetDirection(col, next);
            };
            view.ColumnWidthChanged += (s, e) => { if (!syncing && e.Column.Tag is Column c) c.Width = e.Column.Width; };
            // The user moved a column: once the view has settled, the model takes the view's order.
            view.ColumnDisplayIndexChanged += (s, e) =>
            {
                if (syncing || reorderPosted || !IsHandleCreated) return;
                reorderPosted = true;
                BeginInvoke((MethodInvoker)(() =>
                {
                    reorderPosted = false;
                    var l = new List<DataGridViewColumn>();
                    foreach (DataGridViewColumn vc in view.Columns) l.Add(vc);
                    l.Sort((a, b) => a.DisplayIndex.CompareTo(b.DisplayIndex));
                    Columns.SetOrder(l.ConvertAll(vc => (Column)vc.Tag));
                }));
            };
            view.Scroll += (s, e) =>
            {
                if (e.ScrollOrientation == ScrollOrientation.VerticalScroll)
                {
                    if (firstShownRow != view.FirstDisplayedScrollingRowIndex) { firstShownRow = view.FirstDisplayedScrollingRowIndex; FirstVisibleRowChanged?.Invoke(this, EventArgs.Empty); }
                }
                else if (firstShownColumn != view.FirstDisplayedScrollingColumnIndex) { firstShownColumn = view.FirstDisplayedScrollingColumnIndex; FirstVisibleColumnChanged?.Invoke(this, EventArgs.Empty); }
            };
            view.CellBeginEdit += (s, e) =>
            {
                if (syncing || e.RowIndex >= shown.Count) { e.Cancel = true; return; }
                var cell = (shown[e.RowIndex] as CellRow)?.Cells[ModelColumn(e.ColumnIndex)];
                if (cell == null || cell.ReadOnly) { e.Cancel = true; return; }
                if (cell.EditorInUse?.TemplateControl != null)
                {
                    e.Cancel = true;
                    BeginInvoke((MethodInvoker)(() => BeginCellEdit(cell)));
                    return;
                }
                cell.ParentRow.BeginEdit();
                if (!cell.ParentRow.IsBeingEdited) { e.Cancel = true; return; }
                EditedCell = cell;
            };
            view.CellEndEdit += (s, e) =>
            {
                var cell = EditedCell;
                EditedCell = null;
                if (cell == null) return;
                var text = Convert.ToString(view.Rows[e.RowIndex].Cells[e.ColumnIndex].Value);
                if (text == cell.GetDisplayText()) { if (!(cell.ParentRow is InsertionRow)) cell.ParentRow.CancelEdit(); }   // left unchanged
                else Commit(cell, cell is FilterCell ? text : Parse(text, cell.ParentColumn));
                BeginInvoke((MethodInvoker)SyncNow);
            };
            view.CellClick += (s, e) =>
            {
                if (e.RowIndex < 0 || e.RowIndex >= shown.Count) return;
                var row = shown[e.RowIndex];
                if (row is GroupManagerRow && row.ParentGroup != null) { row.ParentGroup.Collapsed = !row.ParentGroup.Collapsed; return; }
                if (SingleClickEdit && e.ColumnIndex >= 0 && row is CellRow cr)
                {
                    var cell = cr.Cells[ModelColumn(e.ColumnIndex)];
                    if (cell != null && !cell.ReadOnly && (row is DataRow || row is InsertionRow)) BeginCellEdit(cell);
                    if (EditedCell == cell && EditorControl is Xceed.Editors.WinCheckBox box) box.Checked = !box.Checked;   // a click on a check box ticks it
                }
            };
            view.CellDoubleClick += (s, e) =>
            {
                if (e.RowIndex < 0 || e.RowIndex >= shown.Count || e.ColumnIndex < 0 || SingleClickEdit) return;
                var cell = (shown[e.RowIndex] as CellRow)?.Cells[ModelColumn(e.ColumnIndex)];
                if (cell != null && !cell.ReadOnly && (cell.ParentRow is DataRow || cell.ParentRow is InsertionRow)) BeginCellEdit(cell);
            };
            // A cell's image (its background image or its value) is drawn at its alignment, and its text after it.
            view.CellPainting += (s, e) =>
            {
                if (e.RowIndex < 0 || e.RowIndex >= shown.Count || e.ColumnIndex < 0) return;
                if (shown[e.RowIndex].DisplayText != null)
                {
                    // a row without cells: one band, its text drawn by RowPostPaint
                    using (var back = new SolidBrush(e.CellStyle.BackColor)) e.Graphics.FillRectangle(back, e.CellBounds);
                    using (var line = new Pen(view.GridColor)) e.Graphics.DrawLine(line, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right, e.CellBounds.Bottom - 1);
                    e.Handled = true;
                    return;
                }
                var cell = (shown[e.RowIndex] as CellRow)?.Cells[ModelColumn(e.ColumnIndex)];
                if (cell?.EditorInUse is CheckBoxEditor)
                {
                    // a check box cell shows its value as a check box
                    e.Paint(e.ClipBounds, DataGridViewPaintParts.Background | DataGridViewPaintParts.Border | DataGridViewPaintParts.SelectionBackground);
                    var size = CheckBoxRenderer.GetGlyphSize(e.Graphics, System.Windows.Forms.VisualStyles.CheckBoxState.UncheckedNormal);
                    CheckBoxRenderer.DrawCheckBox(e.Graphics, new Point(e.CellBounds.Left + (e.CellBounds.Width - size.Width) / 2, e.CellBounds.Top + (e.CellBounds.Height - size.Height) / 2),
                        cell.Value is bool ticked && ticked ? System.Windows.Forms.VisualStyles.CheckBoxState.CheckedNormal : System.Windows.Forms.VisualStyles.CheckBoxState.UncheckedNormal);
                    e.Handled = true;
                    return;
                }
                var img = cell?.BackgroundImage ?? cell?.Value as Image;   // an image value is drawn, not named
                if (img == null) return;
                e.Paint(e.ClipBounds, DataGridViewPaintParts.Background | DataGridViewPaintParts.Border | DataGridViewPaintParts.SelectionBackground);
                var b = e.CellBounds;
                int h = Math.Min(img.Height, b.Height - 2), w = img.Height > 0 ? img.Width * h / img.Height : 0;
                e.Graphics.DrawImage(img, new Rectangle(b.Left + 2, b.Top + (b.Height - h) / 2, w, h));
                var selected = (e.State & DataGridViewElementStates.Selected) != 0;
                TextRenderer.DrawText(e.Graphics, cell.Value is Image ? "" : Convert.ToString(e.FormattedValue), e.CellStyle.Font, new Rectangle(b.Left + w + 4, b.Top, b.Width - w - 4, b.Height),
                    selected ? e.CellStyle.SelectionForeColor : e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.EndEllipsis);
                e.Handled = true;
            };
            view.RowPostPaint += (s, e) =>
            {
                if (e.RowIndex < 0 || e.RowIndex >= shown.Count) return;
                var row = shown[e.RowIndex];
                var text = row.DisplayText;
                if (text != null)
                {
                    var area = TextArea(e.RowIndex);
                    var font = row.OwnFont ?? view.DefaultCellStyle.Font ?? Font;
                    TextRenderer.DrawText(e.Graphics, text, font, area, row.ForeColor.IsEmpty ? SystemColors.ControlText : row.ForeColor,
                        TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | TextFormatFlags.NoPadding
                        | (row.HorizontalAlignment == HorizontalAlignment.Center ? TextFormatFlags.HorizontalCenter : row.HorizontalAlignment == HorizontalAlignment.Right ? TextFormatFlags.Right : TextFormatFlags.Left));
                }
                if (!view.RowHeadersVisible) return;
                var rect = new Rectangle(e.RowBounds.Left, e.RowBounds.Top, view.RowHeadersWidth, e.RowBounds.Height);
                var selector = row.RowSelector;
                selector.row = row;   // a selector shared by rows paints for the row at hand
                selector.PaintForeground(new GridPaintEventArgs(e.Graphics, rect, selector));
            };

            // a press on a row header makes its row current before the row selector's MouseDown
            view.MouseDown += (s, e) => { if (e.Button == MouseButtons.Left) DragStart(e.Location); if (ElementAt(view.HitTest(e.X, e.Y)) is RowSelector rs && rs.Row.CanBeCurrent) CurrentRow = rs.Row; RaiseAt(e.Location, "MouseDown", Translate(e), true); OnMouseDown(Translate(e)); };
            view.MouseUp += (s, e) => { if (e.Button == MouseButtons.Left) DragEnd(e.Location); RaiseAt(e.Location, "MouseUp", Translate(e), true); OnMouseUp(Translate(e)); };
            view.MouseMove += (s, e) =>
            {
                var el = ElementAt(view.HitTest(e.X, e.Y)) as Cell;
                if (el != hoverCell)
                {
                    hoverCell?.Raise("MouseLeave", hoverCell, EventArgs.Empty);
                    hoverCell = el;
                    el?.Raise("MouseEnter", el, EventArgs.Empty);
                }
                if (el?.ParentRow != hoverRow)
                {
                    hoverRow = el?.ParentRow;
                    hoverRow?.Raise("MouseEnter", hoverRow, Translate(e));   // the mouse's arguments: the explorer takes them as MouseEventArgs
                }
                RaiseAt(e.Location, "MouseMove", Translate(e), false);
                OnMouseMove(Translate(e));
            };
            view.MouseLeave += (s, e) => { hoverCell?.Raise("MouseLeave", hoverCell, EventArgs.Empty); hoverCell = null; hoverRow = null; OnMouseLeave(e); };
            view.MouseEnter += (s, e) => OnMouseEnter(e);
            view.MouseClick += (s, e) => { RaiseAt(e.Location, "Click", EventArgs.Empty, true); OnClick(e); OnMouseClick(Translate(e)); };
            view.MouseDoubleClick += (s, e) => { RaiseAt(e.Location, "DoubleClick", EventArgs.Empty, true); OnDoubleClick(e); OnMouseDoubleClick(Translate(e)); };
            view.KeyDown += (s, e) =>
            {
                currentRow?.Raise("KeyDown", currentRow, e);
                if (!e.Handled) OnKeyDown(e);
                if (!e.Handled && e.KeyCode == Keys.F2 && CurrentCell != null && CurrentCell.EditorInUse?.TemplateControl != null) { BeginCellEdit(CurrentCell); e.Handled = true; }
            };
            view.KeyUp += (s, e) => OnKeyUp(e);
            view.KeyPress += (s, e) => OnKeyPress(e);
            view.GotFocus += (s, e) => OnGotFocus(e);
            view.LostFocus += (s, e) => OnLostFocus(e);
            view.DragEnter += (s, e) => OnDragEnter(e);
            view.DragOver += (s, e) => OnDragOver(e);
            view.DragDrop += (s, e) =>
            {
                var p = view.PointToClient(new Point(e.X, e.Y));
                var el = ElementAt(view.HitTest(p.X, p.Y));
                if (el is ColumnManagerCell cmc) cmc.ParentRow.Raise("DragDrop", cmc.ParentRow, e);
                OnDragDrop(e);
            };
        }

        // Enter, in the grid or in a cell's editor, adds the insertion row being edited.
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            if (keyData == Keys.Enter && currentRow is InsertionRow ir && ir.IsBeingEdited)
            {
                if (EditedCell != null) EndCellEdit(EditedCell, true);
                ir.EndEdit();
                return true;
            }
            return base.ProcessCmdKey(ref msg, keyData);
        }

        // Where a row without cells draws its text: from its first shown cell to the end of the row.
        Rectangle TextArea(int rowIndex)
        {
            var r = view.GetRowDisplayRectangle(rowIndex, false);
            int left = view.RowHeadersVisible ? r.Left + view.RowHeadersWidth : r.Left;
            return new Rectangle(left + 3, r.Top, Math.Max(0, r.Right - left - 3), r.Height);
        }

        /// <summary>Where the group-by row shows each grouped column's title, in grid coordinates.</summary>
        internal List<Rectangle> GroupByTitleRectangles(GroupByRow row, List<string> titles)
        {
            var l = new List<Rectangle>();
            int i = shown.IndexOf(row);
            var area = i >= 0 && IsHandleCreated ? TextArea(i) : Rectangle.Empty;
            area.Offset(view.Location);
            int x = area.Left + TextRenderer.MeasureText(GroupByRow.Prefix, row.Font, Size.Empty, TextFormatFlags.NoPadding).Width;
            foreach (var t in titles)
            {
                int w = TextRenderer.MeasureText(t, row.Font, Size.Empty, TextFormatFlags.NoPadding).Width;
                l.Add(new Rectangle(x, area.Top, w, area.Height));
                x += w + TextRenderer.MeasureText(GroupByRow.Separator, row.Font, Size.Empty, TextFormatFlags.NoPadding).Width;
            }
            return l;
        }

        // A column header dragged onto the group-by row groups the rows by it; a group-by title dragged
        // back onto the column headers ungroups.
        bool reorderPosted;
        Column dragColumn;
        Group dragGroup;
        void DragStart(Point p)
        {
            dragColumn = null; dragGroup = null;
            var hit = view.HitTest(p.X, p.Y);
            if (hit.Type == DataGridViewHitTestType.ColumnHeader && hit.ColumnIndex >= 0) { dragColumn = ModelColumn(hit.ColumnIndex); return; }
            if (hit.RowIndex >= 0 && hit.RowIndex < shown.Count && shown[hit.RowIndex] is GroupByRow gb)
            {
                var cells = gb.GetCells();
                var gp = new Point(p.X + view.Left, p.Y + view.Top);
                for (int i = 0; i < cells.Length; i++) if (cells[i].DisplayRectangle.Contains(gp)) dragGroup = GroupTemplates[i];
            }
        }
        void DragEnd(Point p)
        {
            var hit = view.HitTest(p.X, p.Y);
            if (dragColumn != null && hit.RowIndex >= 0 && hit.RowIndex < shown.Count && shown[hit.RowIndex] is GroupByRow)
            {
                bool grouped = false;
                foreach (Group g in GroupTemplates) if (g.GroupBy == dragColumn.FieldName) grouped = true;
                if (!grouped) GroupTemplates.Add(new Group { GroupBy = dragColumn.FieldName });
            }
            else if (dragGroup != null && hit.Type == DataGridViewHitTestType.ColumnHeader)
                GroupTemplates.Remove(dragGroup);
            dragColumn = null; dragGroup = null;
        }

        MouseEventArgs Translate(MouseEventArgs e) => new MouseEventArgs(e.Button, e.Clicks, e.X + view.Left, e.Y + view.Top, e.Delta);

        // Raises a mouse event on the cell under the point (sender the cell), then on its row (sender the row).
        void RaiseAt(Point p, string name, EventArgs e, bool alsoRow)
        {
            var el = ElementAt(view.HitTest(p.X, p.Y));
            if (el == null) return;
            el.Raise(name, el, e);
            if (!alsoRow) return;
            Row row = (el as Cell)?.ParentRow ?? (el as RowSelector)?.Row;
            if (el is ColumnManagerCell && row == null) row = HeaderRow();
            row?.Raise(name, row, e);
        }

        static object Parse(string text, Column col)
        {
            var t = col?.DataType ?? typeof(string);
            if (t == typeof(string) || t == typeof(object)) return text;
            if (string.IsNullOrEmpty(text)) return null;
            try { return Convert.ChangeType(text, Nullable.GetUnderlyingType(t) ?? t, CultureInfo.CurrentCulture); }
            catch (FormatException) { return text; }
            catch (InvalidCastException) { return text; }
            catch (OverflowException) { return text; }
        }

        // Writes an edited value into its cell (after LeavingEdit) and ends the row's edit.
        void Commit(Cell cell, object value)
        {
            if (cell.RaiseLeavingEdit(ref value))
            {
                var t = cell.ParentColumn?.DataType;
                if (!(cell is FilterCell) && value is string s && s.Length > 0 && t != null && t != typeof(string) && t != typeof(object))
                {
                    value = Parse(s, cell.ParentColumn);
                    if (value is string)
                    {
                        var ve = new RowValidationErrorEventArgs(new FormatException("'" + s + "' is not a valid " + t.Name));
                        cell.ParentRow.Raise("ValidationError", cell.ParentRow, ve);
                        if (ve.CancelEdit) { cell.ParentRow.CancelEdit(); return; }
                    }
                }
                cell.Value = value;
            }
            // The insertion row is added when the user leaves it; other rows end their edit with the cell.
            if (!(cell.ParentRow is InsertionRow)) cell.ParentRow.EndEdit();
        }

        // ---- editing with a cell's editor control (CellEditorManager) ----
        internal void BeginCellEdit(Cell cell)
        {
            if (cell == null || cell.ReadOnly || EditedCell == cell) return;
            if (EditedCell != null) EndCellEdit(EditedCell, true);
            if (CurrentCell != cell) SetCurrent(cell.ParentRow, cell.ParentColumn);
            var mgr = cell.EditorInUse;
            if (dirty) SyncNow();
            int r = shown.IndexOf(cell.ParentRow), c = ViewIndex(cell.ParentColumn);
            if (mgr == null || mgr.TemplateControl == null)
            {
                if (r >= 0 && c >= 0 && IsHandleCreated)
                {
                    view.CurrentCell = view.Rows[r].Cells[c];
                    view.BeginEdit(true);
                }
                return;
            }
            cell.ParentRow.BeginEdit();
            if (!cell.ParentRow.IsBeingEdited) return;
            var ctl = mgr.TemplateControl;
            EditedCell = cell;
            EditorControl = ctl;
            mgr.SetControlValue(ctl, cell.Value);
            if (r >= 0 && c >= 0 && IsHandleCreated)
            {
                var rect = view.GetCellDisplayRectangle(c, r, false);
                rect.Offset(view.Location);
                ctl.Bounds = rect;
            }
            if (ctl.Parent != this) Controls.Add(ctl);
            mgr.RaiseActivating(cell, ctl);
            ctl.Visible = true;
            ctl.BringToFront();
            ctl.Focus();
            mgr.Hook(ctl, this);
        }

        internal void EndCellEdit(Cell cell, bool commit)
        {
            if (cell == null || EditedCell != cell) return;
            if (EditorControl == null)
            {
                if (commit) view.EndEdit(); else view.CancelEdit();
                if (view.IsCurrentCellInEditMode) view.EndEdit();
                return;
            }
            var ctl = EditorControl;
            var mgr = cell.CellEditorManager;
            var value = mgr.GetControlValue(ctl);
            EditorControl = null;
            EditedCell = null;
            mgr.RaiseDeactivating(cell, ctl);
            ctl.Visible = false;
            if (commit) Commit(cell, value); else cell.ParentRow.CancelEdit();
            if (IsHandleCreated) { view.Focus(); BeginInvoke((MethodInvoker)SyncNow); }
        }
    }
}
