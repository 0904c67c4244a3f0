// Stand-in for the Syncfusion edit control's configuration objects (languages, formats, lexems),
// written from the program's calls. Keyword colouring is plain: the objects hold what the program
// sets, and the lexems marked DropContextChoiceList open the context-choice list when typed.
using System;
using System.Collections;
using System.Drawing;
using Syncfusion.Windows.Forms.Edit.Enums;
using Syncfusion.Windows.Forms.Edit.Interfaces;
using Syncfusion.Windows.Forms.Edit.Implementation.Formatting;

namespace Syncfusion.Windows.Forms.Edit.Enums
{
    public enum KnownLanguages { Text, SQL, XML }
    public enum FormatType { Text, Keyword, Custom, AdditionalBasic, Comment, String, Number, Operator }
    public enum AutoIndentMode { None, Block, Smart }
}

namespace Syncfusion.Windows.Forms.Edit.Interfaces
{
    public interface ISnippetFormat
    {
        string Name { get; }
        Font Font { get; set; }
        Color FontColor { get; set; }
    }

    public interface IConfigLexem
    {
        string BeginBlock { get; }
        bool IsBeginRegex { get; }
        bool IsEqualToBegin(string text);
        IList SubLexems { get; }
    }

    public interface ILexem
    {
        string Text { get; }
    }
}

namespace Syncfusion.Windows.Forms.Edit.Implementation.Formatting
{
    public class Format : ISnippetFormat
    {
        public Format(string name, ISnippetFormat baseFormat = null)
        {
            Name = name;
            if (baseFormat != null) { Font = baseFormat.Font; FontColor = baseFormat.FontColor; }
        }
        public string Name { get; }
        public Font Font { get; set; }
        public Color FontColor { get; set; } = Color.Black;
    }
}

namespace Syncfusion.Windows.Forms.Edit.Implementation.Config
{
    /// <summary>The configuration set on an editor in the designer.</summary>
    public class Config { }

    public class ConfigLexem : IConfigLexem
    {
        public ConfigLexem(string beginBlock, string endBlock, FormatType type, bool isBeginRegex)
        {
            BeginBlock = beginBlock;
            EndBlock = endBlock;
            Type = type;
            IsBeginRegex = isBeginRegex;
        }
        public string BeginBlock { get; }
        public string EndBlock { get; }
        public FormatType Type { get; }
        public bool IsBeginRegex { get; }
        public string FormatName { get; set; }
        public bool DropContextChoiceList { get; set; }
        public IConfigLexem ParentConfig { get; set; }
        public IList SubLexems { get; } = new ArrayList();

        public bool IsEqualToBegin(string text) => IsBeginRegex
            ? System.Text.RegularExpressions.Regex.IsMatch(text ?? "", "^(?:" + BeginBlock + ")$")
            : string.Equals(BeginBlock, text, StringComparison.OrdinalIgnoreCase);
    }

    /// <summary>A language: its named formats and its lexems.</summary>
    public class ConfigLanguage : IConfigLexem
    {
        readonly ArrayList formats = new ArrayList();

        public ConfigLanguage(KnownLanguages language)
        {
            Language = language;
            foreach (var name in new[] { "Text", "KeyWord", "Number", "Comment", "String", "Operator" })
                formats.Add(new Format(name));
            LineComment = language == KnownLanguages.SQL ? "--" : "";
        }

        public KnownLanguages Language { get; }
        /// <summary>What CommentLine puts before a line ("" where the language has none).</summary>
        public string LineComment { get; }
        public IList Lexems => SubLexems;
        public IList SubLexems { get; } = new ArrayList();
        public string BeginBlock => "";
        public bool IsBeginRegex => false;
        public bool IsEqualToBegin(string text) => false;

        public int Count => formats.Count;
        public Format this[int index] => (Format)formats[index];
        public Format this[string name]
        {
            get
            {
                foreach (Format f in formats)
                    if (string.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase)) return f;
                return null;
            }
        }

        /// <summary>Adds a format (or gives the one of that name) starting from baseFormat.</summary>
        public Format Add(string name, ISnippetFormat baseFormat = null)
        {
            var f = this[name];
            if (f != null) return f;
            f = new Format(name, baseFormat);
            formats.Add(f);
            return f;
        }

        public void ResetCaches() { }

        /// <summary>The lexem marked DropContextChoiceList whose text is this typed character.</summary>
        internal bool IsDropper(string typed)
        {
            // The program fills the lexems from a thread of its own: a copy is read, and a copy taken
            // while the list grows counts as no match.
            try
            {
                foreach (IConfigLexem lex in new ArrayList(SubLexems))
                    if (lex is ConfigLexem c && c.DropContextChoiceList && c.IsEqualToBegin(typed)) return true;
            }
            catch (ArgumentException) { }
            return false;
        }
    }
}
