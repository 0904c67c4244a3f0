// Stand-in for the Syncfusion edit control, written from the program's calls: a UserControl over a
// standard multi-line TextBox the user types and edits in. Lines and columns count from 1; Text
// holds "\n" line breaks, and an offset (GetRealCursorPosition, ConvertVirtualPositionToOffset)
// counts each line break as two characters, as the callers' arithmetic takes it.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Text;
using System.Windows.Forms;
using Syncfusion.Windows.Forms.Edit.Enums;
using Syncfusion.Windows.Forms.Edit.Implementation;
using Syncfusion.Windows.Forms.Edit.Implementation.Config;
using Syncfusion.Windows.Forms.Edit.Interfaces;
using Syncfusion.Windows.Forms.Edit.Utils;

namespace Syncfusion.Windows.Forms.Edit.Utils
{
    /// <summary>A position in the text: line and column from 1, offset as GetRealCursorPosition gives it.</summary>
    public class CoordinatePoint
    {
        public CoordinatePoint(int line, int column, long offset) { VirtualLine = line; VirtualColumn = column; Offset = offset; }
        public int VirtualLine { get; }
        public int VirtualColumn { get; }
        public int Line => VirtualLine;
        public int Column => VirtualColumn;
        public long Offset { get; }
        public static bool operator <(CoordinatePoint a, CoordinatePoint b) => a.Offset < b.Offset;
        public static bool operator >(CoordinatePoint a, CoordinatePoint b) => a.Offset > b.Offset;
    }

    public interface ITextRange
    {
        CoordinatePoint Start { get; }
        CoordinatePoint End { get; }
        CoordinatePoint Top { get; }
        CoordinatePoint Bottom { get; }
    }

    class TextRange : ITextRange
    {
        public TextRange(CoordinatePoint start, CoordinatePoint end) { Start = start; End = end; }
        public CoordinatePoint Start { get; }
        public CoordinatePoint End { get; }
        public CoordinatePoint Top => Start < End ? Start : End;
        public CoordinatePoint Bottom => Start < End ? End : Start;
    }
}

namespace Syncfusion.Windows.Forms.Edit
{
    [DefaultEvent("TextChanged")]
    public class EditControl : UserControl, ISupportInitialize
    {
        class EditBox : TextBox
        {
            internal EditControl owner;
            protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
            {
                if (owner.PopupKey(keyData)) return true;
                if (base.ProcessCmdKey(ref msg, keyData)) return true;
                return owner.EditorKey(keyData);
            }
        }

        /// <summary>
        /// Text is drawn in one font and colour, and the formats held by Language are kept but
        /// never applied, unlike the real control, which colours text by its language's lexems and
        /// formats.
        /// </summary>
        readonly EditBox box = new EditBox();
        readonly ListBox choiceList = new ListBox();
        readonly Panel margin = new Panel { Dock = DockStyle.Left, Visible = false };
        readonly ContextChoiceController controller = new ContextChoiceController();
        readonly List<KeyValuePair<string, int>> undo = new List<KeyValuePair<string, int>>();
        readonly List<KeyValuePair<string, int>> redo = new List<KeyValuePair<string, int>>();
        KeyValuePair<string, int> lastState = new KeyValuePair<string, int>("", 0);
        bool restoring, loading, pendingDrop, groupPushed;
        int groupDepth, dropStart, lastCaret = -1, lastSelLength = -1;
        FindReplaceForm findForm;

        public EditControl()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor, true);
            box.owner = this;
            box.ContextMenu = null; // Mono's text box has a menu of its own, shown before any ContextMenuStrip
            box.Multiline = true;
            box.AcceptsTab = true;
            box.AcceptsReturn = true;
            box.WordWrap = false;
            box.HideSelection = false;
            box.ScrollBars = ScrollBars.Both;
            box.BackColor = SystemColors.Window;
            box.Dock = DockStyle.Fill;
            box.TextChanged += Box_TextChanged;
            box.KeyPress += Box_KeyPress;
            box.KeyDown += (s, e) => OnKeyDown(e);
            box.KeyUp += (s, e) => { OnKeyUp(e); CheckCaret(); };
            box.MouseDown += (s, e) => { CloseContextChoice(); OnMouseDown(e); };
            box.MouseUp += (s, e) => { OnMouseUp(e); CheckCaret(); };
            box.GotFocus += (s, e) => OnGotFocus(e);
            box.DragDrop += (s, e) => OnDragDrop(e);
            box.DragEnter += (s, e) => OnDragEnter(e);
            box.DragOver += (s, e) => OnDragOver(e);
            box.DragLeave += (s, e) => OnDragLeave(e);
            choiceList.Visible = false;
            choiceList.DrawMode = DrawMode.OwnerDrawFixed;
            choiceList.IntegralHeight = false;
            choiceList.BackColor = SystemColors.Window;
            choiceList.DrawItem += ChoiceList_DrawItem;
            choiceList.DoubleClick += (s, e) => AcceptChoice();
            box.MouseWheel += (s, e) => margin.Invalidate();
            margin.Paint += Margin_Paint;
            Controls.Add(choiceList);
            Controls.Add(margin);
            Controls.Add(box);
            box.BringToFront();
            FindControl = new FindControl(this);
            ReplaceControl = new FindControl(this);
            Language = new ConfigLanguage(KnownLanguages.Text);
        }

        // ---- designer and settings ----
        public void BeginInit() { }
        public void EndInit() { }
        public Implementation.Config.Config Configurator { get; set; }
        /// <summary>
        /// From here to ShowColumnGuides, most settings are only stored and change nothing on
        /// screen, whereas the real control draws and edits by them: tab width, whitespace marks
        /// and column guides, for instance.
        /// </summary>
        public Size CodeSnipptSize { get; set; }
        public Color IndicatorMarginBackColor { get; set; }
        public Font LineNumbersFont { get; set; }
        bool showLineNumbers;
        public bool ShowLineNumbers { get => showLineNumbers; set => margin.Visible = showLineNumbers = value; }
        public new bool RenderRightToLeft { get; set; }
        public bool EnableRTL { get; set; }
        public Point ScrollPosition { get; set; }
        public StatusBarSettings StatusBarSettings { get; } = new StatusBarSettings();
        public bool UseXPStyleBorder { get; set; }
        public int VisualColumn { get; set; }
        public bool ShowHorizontalSplitters { get; set; }
        public bool ShowVerticalSplitters { get; set; }
        public Color SelectionTextColor { get; set; }
        public bool SaveOnClose { get; set; }
        public bool MarkLineWrapping { get; set; }
        public bool MarkWrappedLines { get; set; }
        public bool MarkChangedLines { get; set; }
        public bool ContextMenuEnabled { get; set; }
        public Size ContextChoiceSize { get; set; } = new Size(200, 200);
        public bool UseTabs { get; set; } = true;
        public int TabSize { get; set; } = 4;
        public AutoIndentMode AutoIndentMode { get; set; }
        public bool UseTabStops { get; set; }
        public int[] TabStopsArray { get; } = new int[5];
        public bool ShowWhitespaces { get; set; }
        public WhiteSpaceIndicators WhiteSpaceIndicators { get; } = new WhiteSpaceIndicators();
        public bool ShowColumnGuides { get; set; }
        public Font ColumnGuidesMeasuringFont { get; set; }
        public KeyBinder KeyBinder { get; } = new KeyBinder();
        public BookmarkCollection Bookmarks { get; } = new BookmarkCollection();
        public FindControl FindControl { get; }
        public FindControl ReplaceControl { get; }
        public ConfigLanguage Language { get; private set; }
        public IContextChoiceController ContextChoiceController => controller;

        public bool WordWrap { get => box.WordWrap; set => box.WordWrap = value; }
        public bool ReadOnly { get => box.ReadOnly; set => box.ReadOnly = value; }
        public new BorderStyle BorderStyle { get => box.BorderStyle; set => box.BorderStyle = value; }
        public override bool AllowDrop { get => base.AllowDrop; set { base.AllowDrop = value; box.AllowDrop = value; } }

        protected override void OnContextMenuStripChanged(EventArgs e)
        {
            box.ContextMenuStrip = ContextMenuStrip;
            base.OnContextMenuStripChanged(e);
        }

        /// <summary>Raised with a ContextMenuManager as sender when the editor's own menu opens (ContextMenuEnabled).</summary>
        public event EventHandler MenuFill;

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            // The menu holds only what MenuFill handlers add, and none opens without a handler,
            // whereas the real control's own menu already carries its editing commands.
            if (e.Button == MouseButtons.Right && ContextMenuEnabled && ContextMenuStrip == null && MenuFill != null)
            {
                var menu = new ContextMenuStrip();
                MenuFill(new ContextMenuManager(menu), EventArgs.Empty);
                menu.Show(box, e.Location);
            }
        }

        /// <summary>Sets up the language: its formats, and "--" line comments for SQL. The language already set stays as it is.</summary>
        public void ApplyConfiguration(KnownLanguages language)
        {
            if (Language.Language != language) Language = new ConfigLanguage(language);
        }

        /// <summary>
        /// One font goes to the control and to every format, with no choice of colour, whereas the
        /// real dialog sets font and colour for each format.
        /// </summary>
        public void ShowFormatsCustomizationDialog()
        {
            using (var dlg = new FontDialog { Font = Font })
                if (dlg.ShowDialog(this) == DialogResult.OK)
                {
                    Font = dlg.Font;
                    for (int i = 0; i < Language.Count; i++) Language[i].Font = dlg.Font;
                }
        }

        // ---- text ----
        static string Norm(string s) => (s ?? "").Replace("\r\n", "\n").Replace('\r', '\n');

        /// <summary>Setting it loads a text: the editor then counts as unmodified (the change can be undone).</summary>
        [Browsable(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override string Text
        {
            get => box.Text;
            set
            {
                loading = true;
                box.Text = Norm(value);
                loading = false;
                IsModified = false;
                box.Select(0, 0);
                CheckCaret();
            }
        }

        public string[] Lines
        {
            get => box.Text.Split('\n');
            set => ReplaceRange(0, box.TextLength, string.Join("\n", value ?? new string[0]));
        }

        public bool IsModified { get; private set; }

        public string SelectedText
        {
            get => box.SelectedText;
            set => ReplaceRange(box.SelectionStart, box.SelectionLength, value);
        }

        /// <summary>Index in Text of line (from 1) and column (from 1), both kept inside the text.</summary>
        int IndexOf(int line, int column)
        {
            string t = box.Text;
            int start = 0;
            for (int l = 1; l < line; l++)
            {
                int nl = t.IndexOf('\n', start);
                if (nl < 0) break;
                start = nl + 1;
            }
            int end = t.IndexOf('\n', start);
            if (end < 0) end = t.Length;
            return start + Math.Max(0, Math.Min(column - 1, end - start));
        }

        CoordinatePoint PointAt(int index)
        {
            string t = box.Text;
            index = Math.Max(0, Math.Min(index, t.Length));
            int line = 1, lineStart = 0;
            for (int i = 0; i < index; i++)
                if (t[i] == '\n') { line++; lineStart = i + 1; }
            return new CoordinatePoint(line, index - lineStart + 1, index + line - 1);
        }

        int IndexOf(CoordinatePoint p) => IndexOf(p.VirtualLine, p.VirtualColumn);

        void ReplaceRange(int start, int length, string text)
        {
            text = Norm(text);
            box.Select(start, length);
            box.SelectedText = text;
            box.Select(start + text.Length, 0);
            CheckCaret();
        }

        public string GetLineText(int line)
        {
            var lines = Lines;
            return line >= 1 && line <= lines.Length ? lines[line - 1] : "";
        }

        public string GetLine(int line) => GetLineText(line);

        public int CurrentLine => PointAt(box.SelectionStart + box.SelectionLength).VirtualLine;
        public int CurrentColumn => PointAt(box.SelectionStart + box.SelectionLength).VirtualColumn;
        public Point CurrentPosition => new Point(CurrentColumn, CurrentLine);
        public string CurrentLineText => GetLineText(CurrentLine);
        public CoordinatePoint GetRealCursorPosition() => PointAt(box.SelectionStart + box.SelectionLength);
        public long ConvertVirtualPositionToOffset(Point position) => PointAt(IndexOf(position.Y, position.X)).Offset;

        public char GetCurrentCharacter()
        {
            int i = box.SelectionStart;
            return i < box.Text.Length ? box.Text[i] : '\0';
        }

        public ITextRange Selection => box.SelectionLength == 0 ? null
            : new TextRange(PointAt(box.SelectionStart), PointAt(box.SelectionStart + box.SelectionLength));

        public void SetSelection(int startColumn, int startLine, int endColumn, int endLine)
        {
            int a = IndexOf(startLine, startColumn), b = IndexOf(endLine, endColumn);
            box.Select(Math.Min(a, b), Math.Abs(b - a));
            box.ScrollToCaret();
            CheckCaret();
        }

        public void InsertText(int line, int column, string text) => ReplaceRange(IndexOf(line, column), 0, text);

        public void DeleteText(CoordinatePoint start, CoordinatePoint end)
        {
            int a = IndexOf(start), b = IndexOf(end);
            ReplaceRange(Math.Min(a, b), Math.Abs(b - a), "");
        }

        public void SelectAll() { box.SelectAll(); CheckCaret(); }
        public void Copy() => box.Copy();
        public void Cut() { if (box.SelectionLength > 0) { box.Copy(); SelectedText = ""; } }
        public void Paste() { if (Clipboard.ContainsText()) SelectedText = Clipboard.GetText(); }
        public new bool Focus() => box.Focus();

        void MoveTo(int index)
        {
            box.Select(Math.Max(0, Math.Min(index, box.Text.Length)), 0);
            box.ScrollToCaret();
            CheckCaret();
        }

        public void MoveToBeginning() => MoveTo(0);
        public void MoveToEnd() => MoveTo(box.Text.Length);
        public void MoveToLineEnd() => MoveTo(IndexOf(CurrentLine, int.MaxValue));
        public void MoveUp() => MoveTo(IndexOf(Math.Max(1, CurrentLine - 1), CurrentColumn));
        public void GoTo(int line) => MoveTo(IndexOf(Math.Max(1, line), 1));

        /// <summary>From a ")" at the caret, or from inside brackets, to the "(" that opens them.</summary>
        public void JumpToIndentBlockStart()
        {
            string t = box.Text;
            int depth = 0;
            for (int i = Math.Min(box.SelectionStart, t.Length) - 1; i >= 0; i--)
            {
                if (t[i] == ')') depth++;
                else if (t[i] == '(' && depth-- == 0) { MoveTo(i); return; }
            }
        }

        /// <summary>From a "(" at the caret, or from inside brackets, to the ")" that closes them.</summary>
        public void JumpToIndentBlockEnd()
        {
            string t = box.Text;
            int start = box.SelectionStart;
            int depth = 0;
            for (int i = start < t.Length && t[start] == '(' ? start + 1 : start; i < t.Length; i++)
            {
                if (t[i] == '(') depth++;
                else if (t[i] == ')' && depth-- == 0) { MoveTo(i); return; }
            }
        }

        // ---- comments ----
        public void CommentLine(int line)
        {
            if (Language.LineComment == "") return;
            InsertText(line, 1, Language.LineComment);
        }

        public void UnCommentLine(int line)
        {
            string c = Language.LineComment;
            if (c == "" || !GetLineText(line).StartsWith(c)) return;
            ReplaceRange(IndexOf(line, 1), c.Length, "");
        }

        void EachSelectedLine(Action<int> action)
        {
            var sel = Selection;
            if (sel == null) { action(CurrentLine); return; }
            UndoGroupOpen();
            for (int l = sel.Top.VirtualLine; l <= sel.Bottom.VirtualLine; l++) action(l);
            UndoGroupClose();
        }

        public void CommentSelection() => EachSelectedLine(CommentLine);
        public void UncommentSelection() => EachSelectedLine(UnCommentLine);

        // ---- undo ----
        public bool CanUndo => undo.Count > 0;
        public bool CanRedo => redo.Count > 0;
        public void UndoGroupOpen() { if (groupDepth++ == 0) groupPushed = false; }
        public void UndoGroupClose() { if (groupDepth > 0) groupDepth--; }
        public void ResetUndoInfo() { undo.Clear(); redo.Clear(); }
        public void DiscardChanges() { IsModified = false; }

        public void Undo() => Restore(undo, redo);
        public void Redo() => Restore(redo, undo);

        void Restore(List<KeyValuePair<string, int>> from, List<KeyValuePair<string, int>> to)
        {
            if (from.Count == 0) return;
            to.Add(new KeyValuePair<string, int>(box.Text, box.SelectionStart));
            var state = from[from.Count - 1];
            from.RemoveAt(from.Count - 1);
            restoring = true;
            box.Text = state.Key;
            restoring = false;
            lastState = state;
            IsModified = true;
            MoveTo(state.Value);
        }

        void Box_TextChanged(object sender, EventArgs e)
        {
            if (box.Text.IndexOf('\r') >= 0)
            {
                // Enter and pasted text bring "\r\n": keep "\n" alone, the caret where it was.
                int caret = box.SelectionStart;
                int removed = Math.Max(0, box.Text.Substring(0, Math.Min(caret, box.Text.Length)).Split('\r').Length - 1);
                box.Text = Norm(box.Text);
                box.Select(Math.Max(0, caret - removed), 0);
                return;
            }
            if (!restoring)
            {
                if (groupDepth == 0 || !groupPushed)
                {
                    undo.Add(lastState);
                    if (undo.Count > 500) undo.RemoveAt(0);
                    redo.Clear();
                    groupPushed = groupDepth > 0;
                }
                if (!loading) IsModified = true;
            }
            lastState = new KeyValuePair<string, int>(box.Text, box.SelectionStart);
            OnTextChanged(e);
            if (pendingDrop)
            {
                pendingDrop = false;
                CloseContextChoice();
                ShowContextChoice();
            }
            else if (choiceList.Visible)
                UpdateContextChoice();
            CheckCaret();
        }

        /// <summary>Where a character is drawn in the text box.</summary>
        Point CharPosition(int index)
        {
            // Mono gives positions shifted down by the scrolled height rather than up: taken back twice.
            int shift = 2 * Math.Max(0, box.GetPositionFromCharIndex(0).Y - 1);
            var p = box.GetPositionFromCharIndex(Math.Max(0, Math.Min(index, box.Text.Length - 1)));
            return new Point(p.X, p.Y - shift);
        }

        /// <summary>The line numbers of the lines in view, beside the text.</summary>
        void Margin_Paint(object sender, PaintEventArgs e)
        {
            var font = LineNumbersFont ?? Font;
            string t = box.Text;
            margin.Width = TextRenderer.MeasureText(Lines.Length.ToString(), font).Width + 6;
            try
            {
                for (int line = 1, start = 0; start >= 0; line++, start = t.IndexOf('\n', start) is int nl && nl >= 0 ? nl + 1 : -1)
                {
                    int y = CharPosition(start).Y;
                    if (y > margin.Height) break;
                    if (y > -font.Height) e.Graphics.DrawString(line.ToString(), font, Brushes.Gray, 2, y + 1);
                }
            }
            catch (Exception) { }
        }

        // ---- caret events ----
        public event EventHandler CursorPositionChanged;
        public event EventHandler SelectionChanged;

        void CheckCaret()
        {
            int caret = box.SelectionStart, len = box.SelectionLength;
            if (caret == lastCaret && len == lastSelLength) return;
            bool moved = caret + len != lastCaret + lastSelLength || lastCaret < 0;
            bool selChanged = len != lastSelLength || (len > 0 && caret != lastCaret);
            lastCaret = caret; lastSelLength = len;
            margin.Invalidate();
            if (moved) CursorPositionChanged?.Invoke(this, EventArgs.Empty);
            if (selChanged) SelectionChanged?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Keys the editor handles itself when no menu shortcut took them.</summary>
        bool EditorKey(Keys keyData)
        {
            if (KeyBinder.removed.Contains(keyData)) return false;
            switch (keyData)
            {
                case Keys.Control | Keys.Z: Undo(); return true;
                case Keys.Control | Keys.Y: Redo(); return true;
                case Keys.Control | Keys.F: ShowFindDialog(); return true;
                case Keys.Control | Keys.H: ShowReplaceDialog(); return true;
                case Keys.Control | Keys.G: ShowGoToDialog(); return true;
                case Keys.F3: FindNext(); return true;
            }
            return false;
        }

        // ---- bookmarks ----
        public void BookmarkToggle()
        {
            // Bookmarks are kept only as line numbers and nothing marks them beside the text,
            // unlike the real control, which shows them in its indicator margin.
            int line = CurrentLine;
            if (!Bookmarks.lines.Remove(line)) Bookmarks.lines.Add(line);
        }

        public void BookmarkNext()
        {
            foreach (int l in Bookmarks.lines) if (l > CurrentLine) { GoTo(l); return; }
            if (Bookmarks.Count > 0) GoTo(Bookmarks.lines.Min);
        }

        public void BookmarkPrevious()
        {
            foreach (int l in Bookmarks.lines.Reverse()) if (l < CurrentLine) { GoTo(l); return; }
            if (Bookmarks.Count > 0) GoTo(Bookmarks.lines.Max);
        }

        // ---- find, replace, go to ----
        internal bool Find(string text, bool matchCase)
        {
            if (string.IsNullOrEmpty(text)) return false;
            string t = box.Text;
            var cmp = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            int from = Math.Min(box.SelectionStart + box.SelectionLength, t.Length);
            int i = t.IndexOf(text, from, cmp);
            if (i < 0) i = t.IndexOf(text, 0, cmp);
            if (i < 0) return false;
            box.Select(i, text.Length);
            box.ScrollToCaret();
            CheckCaret();
            return true;
        }

        internal void Replace(string find, string with, bool matchCase, bool all)
        {
            var cmp = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            if (all)
            {
                MoveToBeginning();
                UndoGroupOpen();
                int from = 0, i;
                while (!string.IsNullOrEmpty(find) && (i = box.Text.IndexOf(find, from, cmp)) >= 0)
                {
                    ReplaceRange(i, find.Length, with);
                    from = i + Norm(with).Length;
                }
                UndoGroupClose();
                return;
            }
            if (string.Equals(box.SelectedText, find, cmp) && box.SelectionLength > 0) SelectedText = with;
            Find(find, matchCase);
        }

        public bool FindNext() => FindControl.FindNext();
        public void ShowFindDialog() => ShowFindReplace(false);
        public void ShowReplaceDialog() => ShowFindReplace(true);

        void ShowFindReplace(bool replace)
        {
            if (findForm == null || findForm.IsDisposed) findForm = new FindReplaceForm(this);
            findForm.Open(replace ? ReplaceControl.SearchText : FindControl.SearchText, replace);
        }

        public void ShowGoToDialog()
        {
            using (var f = new Form { Text = "Go To Line", FormBorderStyle = FormBorderStyle.FixedDialog, MinimizeBox = false, MaximizeBox = false, StartPosition = FormStartPosition.CenterParent, ClientSize = new Size(260, 70) })
            {
                var num = new NumericUpDown { Minimum = 1, Maximum = Math.Max(1, Lines.Length), Value = CurrentLine, Location = new Point(10, 10), Width = 150 };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(170, 8) };
                f.Controls.AddRange(new Control[] { num, ok });
                f.AcceptButton = ok;
                if (f.ShowDialog(this) == DialogResult.OK) GoTo((int)num.Value);
            }
        }

        // ---- printing and RTF ----
        PrintDocument PrintDocument()
        {
            // Prints plain text in the control's font, with tabs as four spaces and no wrapping,
            // whereas the real control's printout follows its formats' colours.
            var doc = new PrintDocument();
            var lines = Lines;
            int next = 0;
            doc.BeginPrint += (s, e) => next = 0;
            doc.PrintPage += (s, e) =>
            {
                float y = e.MarginBounds.Top, h = Font.GetHeight(e.Graphics);
                while (next < lines.Length && y + h <= e.MarginBounds.Bottom)
                {
                    e.Graphics.DrawString(lines[next++].Replace("\t", "    "), Font, Brushes.Black, e.MarginBounds.Left, y);
                    y += h;
                }
                e.HasMorePages = next < lines.Length;
            };
            return doc;
        }

        public void Print()
        {
            using (var doc = PrintDocument())
            using (var dlg = new PrintDialog { Document = doc })
                if (dlg.ShowDialog(this) == DialogResult.OK) doc.Print();
        }

        public void PrintPreview()
        {
            using (var doc = PrintDocument())
            using (var dlg = new PrintPreviewDialog { Document = doc })
                dlg.ShowDialog(this);
        }

        public string GetTextAsRTF() => Rtf(box.Text);

        public string GetTextAsRTF(CoordinatePoint start, CoordinatePoint end)
        {
            int a = IndexOf(start), b = IndexOf(end);
            return Rtf(box.Text.Substring(Math.Min(a, b), Math.Abs(b - a)));
        }

        string Rtf(string text)
        {
            // Only one font and size go into the RTF, with no colour table, so the text comes out
            // uncoloured, whereas the real control's RTF carries its formats.
            var sb = new StringBuilder();
            sb.Append(@"{\rtf1\ansi\deff0{\fonttbl{\f0 ").Append(Font.Name).Append(@";}}\f0\fs").Append((int)Math.Round(Font.SizeInPoints * 2)).Append(' ');
            foreach (char c in text)
            {
                if (c == '\\' || c == '{' || c == '}') sb.Append('\\').Append(c);
                else if (c == '\n') sb.Append(@"\par ");
                else if (c == '\t') sb.Append(@"\tab ");
                else if (c > 127) sb.Append(@"\u").Append((int)(short)c).Append('?');
                else sb.Append(c);
            }
            return sb.Append('}').ToString();
        }

        /// <summary>Leaves the current document: the text is emptied.</summary>
        public void Close()
        {
            CloseContextChoice();
            Text = "";
        }

        // ---- context choice ----
        public event CancelEventHandler ContextChoiceBeforeOpen;
        public event ContextChoiceEventHandler ContextChoiceOpen;
        public event ContextChoiceEventHandler ContextChoiceUpdate;
        public event ContextChoiceTextInsertEventHandler ContextChoiceSelectedTextInsert;
        public event ContextChoiceItemSelectedEventHandler ContextChoiceItemSelected;

        void Box_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (box.ReadOnly || char.IsControl(e.KeyChar)) return;
            if (choiceList.Visible && char.IsWhiteSpace(e.KeyChar)) CloseContextChoice();
            pendingDrop = Language.IsDropper(e.KeyChar.ToString());
        }

        /// <summary>The word (or sign) before the caret, past the character that opened the list.</summary>
        object LexemBefore()
        {
            string t = box.Text.Substring(0, Math.Min(box.SelectionStart, box.Text.Length));
            if (t.Length > 0 && Language.IsDropper(t.Substring(t.Length - 1))) t = t.Substring(0, t.Length - 1);
            t = t.TrimEnd();
            if (t.Length == 0) return null;
            int i = t.Length - 1;
            if (char.IsLetterOrDigit(t[i]) || t[i] == '_')
                while (i > 0 && (char.IsLetterOrDigit(t[i - 1]) || t[i - 1] == '_')) i--;
            return new Lexem(t.Substring(i));
        }

        public void ShowContextChoice()
        {
            controller.LexemBeforeDropper = LexemBefore();
            var cancel = new CancelEventArgs();
            ContextChoiceBeforeOpen?.Invoke(this, cancel);
            if (cancel.Cancel) return;
            controller.Items.Clear();
            ContextChoiceOpen?.Invoke(controller);
            if (controller.Items.Count == 0) return;
            dropStart = box.SelectionStart;
            FillChoiceList();
            Point p;
            try { p = CharPosition(dropStart); p.X += box.Left; }
            catch (Exception) { p = Point.Empty; }
            var size = new Size(ContextChoiceSize.Width, Math.Min(ContextChoiceSize.Height, controller.Items.Count * choiceList.ItemHeight + 4));
            // Below the line where it fits, else above it.
            p.Y = p.Y + Font.Height + 2 + size.Height <= ClientSize.Height ? p.Y + Font.Height + 2 : p.Y - size.Height;
            // The list is a child of the editor, so it is kept inside the editor's client area,
            // whereas the real control opens it as a separate popup that may reach past the
            // editor.
            p.X = Math.Max(0, Math.Min(p.X, ClientSize.Width - size.Width));
            p.Y = Math.Max(0, Math.Min(p.Y, ClientSize.Height - size.Height));
            choiceList.Bounds = new Rectangle(p, size);
            choiceList.Visible = true;
            choiceList.BringToFront();
        }

        public void CloseContextChoice() => choiceList.Visible = false;

        void FillChoiceList()
        {
            choiceList.ItemHeight = Math.Max(Font.Height, 18);
            choiceList.BeginUpdate();
            choiceList.Items.Clear();
            foreach (IContextChoiceItem item in controller.Items) choiceList.Items.Add(item);
            choiceList.EndUpdate();
            SelectTyped();
        }

        string Typed()
        {
            int caret = box.SelectionStart;
            return caret >= dropStart && caret <= box.Text.Length ? box.Text.Substring(dropStart, caret - dropStart) : null;
        }

        void SelectTyped()
        {
            string typed = Typed() ?? "";
            int found = -1;
            for (int i = 0; i < choiceList.Items.Count; i++)
                if (((IContextChoiceItem)choiceList.Items[i]).Text.StartsWith(typed, StringComparison.OrdinalIgnoreCase)) { found = i; break; }
            choiceList.SelectedIndex = found;
        }

        void UpdateContextChoice()
        {
            if (Typed() == null) { CloseContextChoice(); return; }
            ContextChoiceUpdate?.Invoke(controller);
            if (!choiceList.Visible) return;
            if (controller.Items.Count == 0) { CloseContextChoice(); return; }
            FillChoiceList();
        }

        void AcceptChoice()
        {
            if (!(choiceList.SelectedItem is IContextChoiceItem item)) { CloseContextChoice(); return; }
            CloseContextChoice();
            var args = new ContextChoiceTextInsertEventArgs(item.Text);
            ContextChoiceSelectedTextInsert?.Invoke(controller, args);
            int caret = box.SelectionStart, from = Math.Min(dropStart, caret);
            ReplaceRange(from, caret - from, args.InsertText);
            ContextChoiceItemSelected?.Invoke(controller, new ContextChoiceItemSelectedEventArgs(item));
            box.Focus();
        }

        /// <summary>Keys that steer the open list.</summary>
        bool PopupKey(Keys keyData)
        {
            if (!choiceList.Visible) return false;
            int n = choiceList.Items.Count, i = choiceList.SelectedIndex;
            switch (keyData)
            {
                case Keys.Escape: CloseContextChoice(); return true;
                case Keys.Enter:
                case Keys.Tab:
                    // With no item matching what was typed, the key goes on to the text.
                    if (choiceList.SelectedIndex < 0) { CloseContextChoice(); return false; }
                    AcceptChoice(); return true;
                case Keys.Down: choiceList.SelectedIndex = Math.Min(n - 1, i + 1); return true;
                case Keys.Up: choiceList.SelectedIndex = Math.Max(0, i - 1); return true;
                case Keys.PageDown: choiceList.SelectedIndex = Math.Min(n - 1, i + 8); return true;
                case Keys.PageUp: choiceList.SelectedIndex = Math.Max(0, i - 8); return true;
            }
            return false;
        }

        void ChoiceList_DrawItem(object sender, DrawItemEventArgs e)
        {
            if (e.Index < 0 || e.Index >= choiceList.Items.Count) return;
            var item = (IContextChoiceItem)choiceList.Items[e.Index];
            bool selected = (e.State & DrawItemState.Selected) != 0;
            using (var back = new SolidBrush(selected ? SystemColors.Highlight : item.BackColor))
                e.Graphics.FillRectangle(back, e.Bounds);
            int x = e.Bounds.Left + 2;
            if (item.Image != null)
            {
                e.Graphics.DrawImage(item.Image, new Rectangle(x, e.Bounds.Top + 1, 16, 16));
                x += 20;
            }
            using (var fore = new SolidBrush(selected ? SystemColors.HighlightText : SystemColors.WindowText))
                e.Graphics.DrawString(item.Text, Font, fore, x, e.Bounds.Top + 1);
        }
    }

    /// <summary>The find and replace window of an editor.</summary>
    class FindReplaceForm : Form
    {
        readonly EditControl editor;
        readonly TextBox findText = new TextBox(), replaceText = new TextBox();
        readonly Label replaceLabel = new Label { Text = "Replace with:", Location = new Point(8, 40), AutoSize = true };
        readonly CheckBox matchCase = new CheckBox { Text = "Match case", Location = new Point(8, 70), AutoSize = true };
        readonly Button replaceOne = new Button { Text = "Replace", Location = new Point(300, 38) };
        readonly Button replaceAll = new Button { Text = "Replace All", Location = new Point(300, 68) };
        readonly Label message = new Label { Location = new Point(110, 72), AutoSize = true };

        internal FindReplaceForm(EditControl editor)
        {
            this.editor = editor;
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(385, 100);
            findText.SetBounds(100, 8, 190, 20);
            replaceText.SetBounds(100, 38, 190, 20);
            var findNext = new Button { Text = "Find Next", Location = new Point(300, 8) };
            findNext.Click += (s, e) => Search();
            replaceOne.Click += (s, e) => editor.Replace(findText.Text, replaceText.Text, matchCase.Checked, false);
            replaceAll.Click += (s, e) => editor.Replace(findText.Text, replaceText.Text, matchCase.Checked, true);
            Controls.AddRange(new Control[] { new Label { Text = "Find what:", Location = new Point(8, 10), AutoSize = true }, findText,
                replaceLabel, replaceText, matchCase, message, findNext, replaceOne, replaceAll });
            AcceptButton = findNext;
            FormClosing += (s, e) => { if (e.CloseReason == CloseReason.UserClosing) { e.Cancel = true; Hide(); } };
        }

        internal void Open(string text, bool replace)
        {
            Text = replace ? "Replace" : "Find";
            findText.Text = text;
            replaceLabel.Visible = replaceText.Visible = replaceOne.Visible = replaceAll.Visible = replace;
            message.Text = "";
            if (!Visible) Show(editor.FindForm());
            Activate();
            findText.Focus();
        }

        void Search()
        {
            editor.FindControl.SearchText = findText.Text;
            editor.FindControl.MatchCase = matchCase.Checked;
            message.Text = editor.FindNext() ? "" : "Text not found";
        }
    }
}
