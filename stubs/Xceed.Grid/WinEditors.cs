// Stand-in for the Xceed editors library (Xceed.Editors) and its look settings (Xceed.UI): a text box, a combo
// box and a check box made of the standard Windows Forms controls. Only the members the program calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Xceed.Editors
{
    public enum EnhancedBorderStyle { None, Flat }

    /// <summary>The text part of a WinTextBox or WinComboBox.</summary>
    public class TextBoxArea : TextBox
    {
        public TextBoxArea() { BorderStyle = BorderStyle.None; }
    }

    public class WinTextBoxBase : UserControl
    {
        internal readonly TextBoxArea area = new TextBoxArea { Dock = DockStyle.Fill };
        public WinTextBoxBase() { }
        public TextBoxArea TextBoxArea => area;
    }

    /// <summary>A text box: its TextBoxArea is its first child; controls the program adds sit at its right.</summary>
    public class WinTextBox : WinTextBoxBase
    {
        ToolStripDropDown dropDown;

        public WinTextBox() : this(EnhancedBorderStyle.Flat) { }
        public WinTextBox(EnhancedBorderStyle borderStyle)
        {
            BorderStyle = borderStyle == EnhancedBorderStyle.None ? BorderStyle.None : BorderStyle.FixedSingle;
            BackColor = SystemColors.Window;
            Height = 20;
            Controls.Add(area);
            area.TextChanged += (s, e) => OnTextChanged(e);
        }
        public override string Text { get => area.Text; set => area.Text = value; }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control != area) e.Control.Dock = DockStyle.Right;
        }

        /// <summary>The control shown below the box by OpenDropDown.</summary>
        internal Control DropDownControl { get; set; }
        public Size DropDownSize { get; set; }
        public virtual void OpenDropDown()
        {
            if (DropDownControl == null || !IsHandleCreated) return;
            if (dropDown == null)
            {
                dropDown = new ToolStripDropDown { AutoSize = false, Padding = Padding.Empty };
                dropDown.Items.Add(new ToolStripControlHost(DropDownControl) { AutoSize = false, Margin = Padding.Empty, Padding = Padding.Empty });
            }
            var host = (ToolStripControlHost)dropDown.Items[0];
            host.Size = new Size(Math.Max(Math.Max(Width, DropDownSize.Width), DropDownControl.Width), Math.Max(DropDownSize.Height, DropDownControl.Height));
            dropDown.Size = host.Size;
            dropDown.Show(this, new Point(0, Height));
        }
        internal void CloseDropDown() => dropDown?.Close();
    }

    /// <summary>A WinTextBox with a list of items shown by its drop-down button.</summary>
    public class WinComboBox : WinTextBox
    {
        readonly ListBox list = new ListBox { IntegralHeight = false, BorderStyle = BorderStyle.FixedSingle };
        readonly Button button = new Button { Width = 18, FlatStyle = FlatStyle.Flat, TabStop = false };
        bool allowFreeText = true;
        object selected;

        public WinComboBox() : this(EnhancedBorderStyle.Flat) { }
        public WinComboBox(EnhancedBorderStyle borderStyle) : base(borderStyle)
        {
            Items = new ItemList(this);
            Controls.Add(button);
            DropDownControl = list;
            button.Click += (s, e) => OpenDropDown();
            button.Paint += (s, e) =>
            {
                int cx = button.Width / 2, cy = button.Height / 2;
                e.Graphics.FillPolygon(SystemBrushes.ControlText, new[] { new Point(cx - 4, cy - 2), new Point(cx + 4, cy - 2), new Point(cx, cy + 2) });
            };
            list.Click += (s, e) => Pick(list.SelectedIndex);
            list.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) Pick(list.SelectedIndex); };
            TextBoxArea.KeyDown += (s, e) => { if (e.KeyCode == Keys.Down && e.Alt) OpenDropDown(); };
        }

        public ItemList Items { get; }
        public bool AllowFreeText { get => allowFreeText; set { allowFreeText = value; TextBoxArea.ReadOnly = !value; } }
        public object SelectedItem
        {
            get => selected;
            set => SelectedIndex = Items.IndexOf(value);
        }
        public int SelectedIndex
        {
            get => Items.IndexOf(selected);
            set
            {
                var item = value >= 0 && value < Items.Count ? Items[value] : null;
                if (Equals(item, selected)) return;
                selected = item;
                if (item != null) Text = ItemList.Display(item);
                OnSelectedValueChanged(EventArgs.Empty);
                SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        public event EventHandler SelectedValueChanged;
        public event EventHandler SelectedIndexChanged;
        internal event EventHandler ItemPicked;
        protected virtual void OnSelectedValueChanged(EventArgs e) { SelectedValueChanged?.Invoke(this, e); }

        public override void OpenDropDown()
        {
            list.Items.Clear();
            foreach (var i in Items) list.Items.Add(ItemList.Display(i));
            list.SelectedIndex = SelectedIndex;
            list.Width = Width;
            list.Height = Math.Min(12, Math.Max(1, list.Items.Count)) * list.ItemHeight + 4;
            base.OpenDropDown();
            list.Focus();
        }
        void Pick(int index)
        {
            CloseDropDown();
            if (index < 0) return;
            SelectedIndex = index;
            Text = ItemList.Display(Items[index]);
            ItemPicked?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>The items; each holds values, of which the first is shown.</summary>
        public class ItemList : IEnumerable
        {
            readonly List<ComboBoxItem> items = new List<ComboBoxItem>();
            readonly WinComboBox owner;
            internal ItemList(WinComboBox owner) { this.owner = owner; }
            public int Count => items.Count;
            public ComboBoxItem this[int index] => items[index];
            /// <summary>Adds an item of one value, or of the values of an array.</summary>
            public int Add(object value) { items.Add(value as ComboBoxItem ?? new ComboBoxItem(value as object[] ?? new[] { value })); return items.Count - 1; }
            public void AddRange(object[] values) { foreach (var v in values) Add(v); }
            public void RemoveAt(int index) => items.RemoveAt(index);
            public bool Contains(object item) => IndexOf(item) >= 0;
            public int IndexOf(object item)
            {
                if (item == null) return -1;
                var d = Display(item);
                return items.FindIndex(x => x == item || Display(x) == d);
            }
            public void Clear() { items.Clear(); owner.selected = null; }
            internal static string Display(object item) => item is ComboBoxItem c ? c.ToString() : item is object[] a ? (a.Length > 0 ? Convert.ToString(a[0]) : "") : Convert.ToString(item);
            public IEnumerator GetEnumerator() => items.GetEnumerator();
        }
    }

    public class ComboBoxItem
    {
        public ComboBoxItem(object[] values) { Values = values; }
        public object[] Values { get; }
        public object this[int index] => Values[index];
        public override string ToString() => Values.Length > 0 ? Convert.ToString(Values[0]) : "";
    }

    public class WinCheckBox : CheckBox
    {
        public WinCheckBox() { BackColor = SystemColors.Window; CheckAlign = ContentAlignment.MiddleCenter; }
    }
}

namespace Xceed.UI
{
    public enum UIStyle { System, WindowsClassic, WindowsXP }

    public enum GradientMode { Horizontal, Vertical }

    /// <summary>A gradient's colors and direction; the stand-in keeps what is set.</summary>
    public class GradientMap
    {
        public GradientMode GradientMode { get; set; }
        public List<GradientStop> GradientStops { get; } = new List<GradientStop>();
    }

    public class GradientStop
    {
        public Color Color { get; set; }
        public double Offset { get; set; }
    }
}
