// Stand-in for the Xceed grid library: cell editors and viewers. An editor shows its template control over
// the edited cell; the control's value goes into the cell when the edit ends (Enter, or focus leaves it).
using System;
using System.Windows.Forms;
using Xceed.Editors;

namespace Xceed.Grid.Editors
{
    public class CellEditorEventArgs : EventArgs
    {
        public CellEditorEventArgs(Control control, Cell cell) { Control = control; Cell = cell; }
        public Control Control { get; }
        public Cell Cell { get; }
    }
    public delegate void CellEditorEventHandler(object sender, CellEditorEventArgs e);

    public class CellEditorManager
    {
        GridControl activeGrid;
        Control hooked;

        public CellEditorManager(Control templateControl) { TemplateControl = templateControl; }
        public Control TemplateControl { get; }

        public event CellEditorEventHandler ActivatingControl;
        public event CellEditorEventHandler DeactivatingControl;
        internal void RaiseActivating(Cell cell, Control c) => ActivatingControl?.Invoke(this, new CellEditorEventArgs(c, cell));
        internal void RaiseDeactivating(Cell cell, Control c) { DeactivatingControl?.Invoke(this, new CellEditorEventArgs(c, cell)); activeGrid = null; }

        protected internal virtual void SetControlValue(Control control, object value) => control.Text = value == null || value is DBNull ? "" : Convert.ToString(value);
        protected internal virtual object GetControlValue(Control control) => control.Text;

        // Enter commits, Escape cancels, leaving the control commits.
        internal void Hook(Control control, GridControl grid)
        {
            activeGrid = grid;
            if (hooked == control) return;
            hooked = control;
            control.Leave += (s, e) => End(true);
            foreach (Control c in KeyControls(control))
                c.KeyDown += (s, e) =>
                {
                    if (e.KeyCode == Keys.Enter) { e.Handled = true; End(true); }
                    else if (e.KeyCode == Keys.Escape) { e.Handled = true; End(false); }
                };
        }
        protected virtual Control[] KeyControls(Control control) => control is WinTextBox w ? new Control[] { w.TextBoxArea } : new[] { control };
        internal void End(bool commit)
        {
            var g = activeGrid;
            if (g?.EditedCell != null && g.EditorControl == hooked) g.EndCellEdit(g.EditedCell, commit);
        }
    }

    public class TextEditor : CellEditorManager
    {
        public TextEditor() : this(new WinTextBox()) { }
        public TextEditor(WinTextBox templateControl) : base(templateControl) { }
    }

    public class ComboBoxEditor : CellEditorManager
    {
        public ComboBoxEditor() : this(new WinComboBox()) { }
        public ComboBoxEditor(WinComboBox templateControl) : base(templateControl)
        {
            templateControl.ItemPicked += (s, e) => End(true);
        }
        public WinComboBox.ItemList Items => ((WinComboBox)TemplateControl).Items;
        protected internal override object GetControlValue(Control control)
        {
            var c = (WinComboBox)control;
            return c.SelectedItem is ComboBoxItem i && i.Values.Length > 0 && c.TextBoxArea.Text == i.ToString() ? i.Values[0] : c.TextBoxArea.Text;
        }
    }

    public class CheckBoxEditor : CellEditorManager
    {
        public CheckBoxEditor() : base(new WinCheckBox())
        {
            ((WinCheckBox)TemplateControl).CheckedChanged += (s, e) => End(true);   // a tick goes into the cell at once
        }
        protected internal override void SetControlValue(Control control, object value)
        {
            bool b = false;
            if (value is bool x) b = x;
            else if (value != null && !(value is DBNull)) bool.TryParse(Convert.ToString(value), out b);
            ((WinCheckBox)control).Checked = b;
        }
        protected internal override object GetControlValue(Control control) => ((WinCheckBox)control).Checked;
    }
}

namespace Xceed.Grid.Viewers
{
    /// <summary>How a cell shows its value when it is not edited; the grid shows the cell's display text.</summary>
    public class CellViewerManager
    {
        public CellViewerManager(Control templateControl) { TemplateControl = templateControl; }
        public Control TemplateControl { get; }
    }

    public class TextViewer : CellViewerManager
    {
        public TextViewer() : base(null) { }
        public TextViewer(WinTextBox templateControl) : base(templateControl) { }
    }
}
