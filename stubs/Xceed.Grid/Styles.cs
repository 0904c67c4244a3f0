// Stand-in for the Xceed grid library: style sheets. They keep the styles set on them, are saved to and
// loaded from an XML file, and GridControl.ApplyStyleSheet puts them on a grid.
using System;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Xml;
using Xceed.UI;

namespace Xceed.Grid
{
    public class VisualGridElementStyle
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
        public GradientMap GradientMap { get; set; }
        public bool OverrideUIStyle { get; set; }
        public Color GridLineColor { get; set; }
    }

    public class StyleSheet
    {
        public VisualGridElementStyle Grid { get; } = new VisualGridElementStyle();
        public VisualGridElementStyle ColumnManagerRow { get; } = new VisualGridElementStyle();
        public VisualGridElementStyle GroupManagerRow { get; } = new VisualGridElementStyle();
        public VisualGridElementStyle InsertionRow { get; } = new VisualGridElementStyle();
        public VisualGridElementStyle RowSelectorPane { get; } = new VisualGridElementStyle();
        public VisualGridElementStyle FixedHeader { get; } = new VisualGridElementStyle();
        public VisualGridElementStyle FixedFooter { get; } = new VisualGridElementStyle();
        public VisualGridElementStyle GridHeader { get; } = new VisualGridElementStyle();
        public Collections.VisualGridElementStyleList DataRows { get; } = new Collections.VisualGridElementStyleList();

        VisualGridElementStyle[] Named(out string[] names)
        {
            names = new[] { "Grid", "ColumnManagerRow", "GroupManagerRow", "InsertionRow", "RowSelectorPane", "FixedHeader", "FixedFooter", "GridHeader" };
            return new[] { Grid, ColumnManagerRow, GroupManagerRow, InsertionRow, RowSelectorPane, FixedHeader, FixedFooter, GridHeader };
        }

        public void Save(string fileName, bool overwrite)
        {
            if (!overwrite && File.Exists(fileName)) throw new IOException("The file " + fileName + " already exists.");
            using (var w = XmlWriter.Create(fileName, new XmlWriterSettings { Indent = true }))
            {
                w.WriteStartElement("StyleSheet");
                var styles = Named(out var names);
                for (int i = 0; i < styles.Length; i++) Write(w, names[i], styles[i]);
                foreach (var s in DataRows) Write(w, "DataRow", s);
                w.WriteEndElement();
            }
        }

        public static StyleSheet Load(string fileName)
        {
            var ss = new StyleSheet();
            var doc = new XmlDocument();
            doc.Load(fileName);
            var styles = ss.Named(out var names);
            foreach (XmlNode n in doc.DocumentElement.ChildNodes)
            {
                if (!(n is XmlElement e)) continue;
                int i = Array.IndexOf(names, e.Name);
                if (i >= 0) Read(e, styles[i]);
                else if (e.Name == "DataRow") { var s = new VisualGridElementStyle(); Read(e, s); ss.DataRows.Add(s); }
            }
            return ss;
        }

        static void Write(XmlWriter w, string name, VisualGridElementStyle s)
        {
            w.WriteStartElement(name);
            if (!s.BackColor.IsEmpty) w.WriteAttributeString("BackColor", ColorTranslator.ToHtml(s.BackColor));
            if (!s.ForeColor.IsEmpty) w.WriteAttributeString("ForeColor", ColorTranslator.ToHtml(s.ForeColor));
            if (!s.GridLineColor.IsEmpty) w.WriteAttributeString("GridLineColor", ColorTranslator.ToHtml(s.GridLineColor));
            if (s.Font != null) w.WriteAttributeString("Font", new FontConverter().ConvertToInvariantString(s.Font));
            if (s.OverrideUIStyle) w.WriteAttributeString("OverrideUIStyle", "true");
            if (s.GradientMap != null)
            {
                w.WriteStartElement("GradientMap");
                w.WriteAttributeString("GradientMode", s.GradientMap.GradientMode.ToString());
                foreach (var stop in s.GradientMap.GradientStops)
                {
                    w.WriteStartElement("GradientStop");
                    w.WriteAttributeString("Color", ColorTranslator.ToHtml(stop.Color));
                    w.WriteAttributeString("Offset", stop.Offset.ToString(CultureInfo.InvariantCulture));
                    w.WriteEndElement();
                }
                w.WriteEndElement();
            }
            w.WriteEndElement();
        }

        static void Read(XmlElement e, VisualGridElementStyle s)
        {
            Color C(string a) => e.HasAttribute(a) ? ColorTranslator.FromHtml(e.GetAttribute(a)) : Color.Empty;
            s.BackColor = C("BackColor");
            s.ForeColor = C("ForeColor");
            s.GridLineColor = C("GridLineColor");
            if (e.HasAttribute("Font")) s.Font = (Font)new FontConverter().ConvertFromInvariantString(e.GetAttribute("Font"));
            s.OverrideUIStyle = e.GetAttribute("OverrideUIStyle") == "true";
            if (e["GradientMap"] is XmlElement g)
            {
                s.GradientMap = new GradientMap { GradientMode = g.GetAttribute("GradientMode") == "Vertical" ? GradientMode.Vertical : GradientMode.Horizontal };
                foreach (XmlElement st in g.GetElementsByTagName("GradientStop"))
                    s.GradientMap.GradientStops.Add(new GradientStop { Color = ColorTranslator.FromHtml(st.GetAttribute("Color")), Offset = double.Parse(st.GetAttribute("Offset"), CultureInfo.InvariantCulture) });
            }
        }
    }
}
