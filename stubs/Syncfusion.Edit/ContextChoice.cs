// Stand-in for the Syncfusion edit control's context-choice (IntelliSense) list, its events, the
// context-menu manager and the status-bar settings, written from the program's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Syncfusion.Windows.Forms.Edit.Interfaces;

namespace Syncfusion.Windows.Forms.Edit.Interfaces
{
    public interface IContextChoiceItem
    {
        string Text { get; }
        Image Image { get; }
        Color BackColor { get; set; }
    }

    public interface IContextChoiceController
    {
        ContextChoiceItemCollection Items { get; }
        ContextChoiceImageCollection Images { get; }
        void AddImage(string name, Image image);
        /// <summary>The lexem before the character that opened the list, or null when there is none.</summary>
        object LexemBeforeDropper { get; }
    }
}

namespace Syncfusion.Windows.Forms.Edit
{
    public delegate void ContextChoiceEventHandler(IContextChoiceController controller);
    public delegate void ContextChoiceItemSelectedEventHandler(IContextChoiceController sender, ContextChoiceItemSelectedEventArgs e);
    public delegate void ContextChoiceTextInsertEventHandler(IContextChoiceController sender, ContextChoiceTextInsertEventArgs e);

    public class ContextChoiceItemSelectedEventArgs : EventArgs
    {
        public ContextChoiceItemSelectedEventArgs(IContextChoiceItem item) { SelectedItem = item; }
        public IContextChoiceItem SelectedItem { get; }
    }

    public class ContextChoiceTextInsertEventArgs : EventArgs
    {
        public ContextChoiceTextInsertEventArgs(string insertText) { InsertText = insertText; }
        public string InsertText { get; set; }
    }

    public class ContextChoiceItem : IContextChoiceItem
    {
        public ContextChoiceItem(string text, Image image) { Text = text; Image = image; }
        public string Text { get; }
        public Image Image { get; }
        public Color BackColor { get; set; } = SystemColors.Window;
        public override string ToString() => Text;
    }

    public class ContextChoiceItemCollection : IEnumerable
    {
        internal readonly List<IContextChoiceItem> list = new List<IContextChoiceItem>();
        public int Count => list.Count;
        public IContextChoiceItem this[int index] => list[index];
        public IContextChoiceItem Add(string text, Image image = null)
        {
            var item = new ContextChoiceItem(text, image);
            list.Add(item);
            return item;
        }
        public void Clear() => list.Clear();
        public IEnumerator GetEnumerator() => list.GetEnumerator();
    }

    /// <summary>Images by name; an unknown name gives null.</summary>
    public class ContextChoiceImageCollection
    {
        internal readonly Dictionary<string, Image> map = new Dictionary<string, Image>(StringComparer.OrdinalIgnoreCase);
        public Image this[string name] => name != null && map.TryGetValue(name, out var img) ? img : null;
    }

    public class Lexem : ILexem
    {
        public Lexem(string text) { Text = text; }
        public string Text { get; }
        public override string ToString() => Text;
    }

    /// <summary>The controller handed to the context-choice events; the list is shown by the editor.</summary>
    public class ContextChoiceController : IContextChoiceController
    {
        public ContextChoiceItemCollection Items { get; } = new ContextChoiceItemCollection();
        public ContextChoiceImageCollection Images { get; } = new ContextChoiceImageCollection();
        public void AddImage(string name, Image image) => Images.map[name] = image;
        public object LexemBeforeDropper { get; internal set; }
    }

    public class FindControl
    {
        readonly EditControl owner;
        internal FindControl(EditControl owner) { this.owner = owner; }
        public string SearchText { get; set; } = "";
        public bool MatchCase { get; set; }
        public bool FindNext() => owner.Find(SearchText, MatchCase);
    }

    public class BookmarkCollection
    {
        internal readonly SortedSet<int> lines = new SortedSet<int>();
        public int Count => lines.Count;
    }

    public class KeyBinder
    {
        internal readonly HashSet<Keys> removed = new HashSet<Keys>();
        public void RemoveBinding(Keys keys) => removed.Add(keys);
    }

    public class WhiteSpaceIndicators
    {
        public bool ShowSpaces { get; set; }
        public bool ShowTabs { get; set; }
        public bool ShowNewLines { get; set; }
    }

    public class StatusBarPanelSettings
    {
        public int Width { get; set; }
        public bool AutoSize { get; set; }
        public bool Visible { get; set; }
    }

    public class StatusBarSettings
    {
        public StatusBarPanelSettings CoordsPanel { get; } = new StatusBarPanelSettings();
        public StatusBarPanelSettings EncodingPanel { get; } = new StatusBarPanelSettings();
        public StatusBarPanelSettings FileNamePanel { get; } = new StatusBarPanelSettings();
        public StatusBarPanelSettings InsertPanel { get; } = new StatusBarPanelSettings();
        public StatusBarPanelSettings StatusPanel { get; } = new StatusBarPanelSettings();
        public StatusBarPanelSettings TextPanel { get; } = new StatusBarPanelSettings();
        public Office2007Theme Offcie2007ColorScheme { get; set; }
        public Office2010Theme Offcie2010ColorScheme { get; set; }
        public Tools.Controls.StatusBar.VisualStyle VisualStyle { get; set; }
    }
}

namespace Syncfusion.Windows.Forms.Edit.Implementation
{
    /// <summary>Fills the editor's own context menu; handed to the MenuFill event as its sender.</summary>
    public class ContextMenuManager
    {
        internal ContextMenuManager(ContextMenuStrip menu) { Menu = menu; }
        internal ContextMenuStrip Menu { get; }
        public void ClearMenu() => Menu.Items.Clear();
        public void AddSeparator() => Menu.Items.Add(new ToolStripSeparator());
        public void AddMenuItem(string text, EventHandler handler) => Menu.Items.Add(text, null, handler);
    }
}

namespace Syncfusion.Windows.Forms
{
    public enum Office2007Theme { Blue, Silver, Black, Managed }
    public enum Office2010Theme { Blue, Silver, Black, Managed }
}

namespace Syncfusion.Windows.Forms.Tools.Controls.StatusBar
{
    public enum VisualStyle { Default, Office2007, Office2010 }
}
