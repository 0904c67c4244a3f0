// Stand-in for the Xceed Chart library: saves a chart control's settings and data as XML and loads them back
// (the program's .xcf chart files), by walking the public properties of the chart's objects.
using System;
using System.Collections;
using System.ComponentModel;
using System.Globalization;
using System.Reflection;
using System.Xml.Linq;

namespace Xceed.Chart
{
    internal static class StateSerializer
    {
        private static readonly string[] Parts = { "Background", "Charts", "InteractivityOperations", "Labels", "Legends", "Settings", "Watermarks" };

        public static string Save(ChartControl control)
        {
            var root = new XElement("ChartState");
            foreach (string name in Parts)
            {
                var e = new XElement(name);
                Write(e, typeof(ChartControl).GetProperty(name).GetValue(control, null));
                root.Add(e);
            }
            return new XDocument(root).ToString();
        }

        public static void Load(ChartControl control, string xml)
        {
            XElement root = XDocument.Parse(xml).Root;
            if (root == null || root.Name != "ChartState") throw new FormatException("Not a chart state file");
            foreach (string name in Parts)
            {
                XElement e = root.Element(name);
                if (e == null) continue;
                PropertyInfo p = typeof(ChartControl).GetProperty(name);
                p.SetValue(control, Read(e, p.PropertyType, null), null);
            }
        }

        private static TypeConverter TextConverter(Type t)
        {
            if (t == typeof(object)) return null;
            TypeConverter c = TypeDescriptor.GetConverter(t);
            return c.CanConvertTo(typeof(string)) && c.CanConvertFrom(typeof(string)) && !(c is CollectionConverter) && !(c is ReferenceConverter) && (t.IsValueType || t == typeof(string) || t.Namespace == "System.Drawing") ? c : null;
        }

        private static void Write(XElement e, object value)
        {
            if (value == null) { e.SetAttributeValue("null", "1"); return; }
            Type t = value.GetType();
            e.SetAttributeValue("t", t.Assembly == typeof(StateSerializer).Assembly ? t.FullName : t.AssemblyQualifiedName);
            TypeConverter c = TextConverter(t);
            if (c != null) { e.Value = c.ConvertToInvariantString(value); return; }
            IEnumerable items = value is Core.DataSeries ds ? ds.Items : value as IList;
            foreach (PropertyInfo p in t.GetProperties(BindingFlags.Public | BindingFlags.Instance))
            {
                if (p.GetIndexParameters().Length > 0 || !p.CanRead || value is IList) continue;
                bool settable = p.CanWrite && p.GetSetMethod() != null;
                if (!settable && !typeof(IList).IsAssignableFrom(p.PropertyType)) continue;
                var pe = new XElement(p.Name);
                Write(pe, p.GetValue(value, null));
                e.Add(pe);
            }
            if (items != null)
                foreach (object item in items)
                {
                    var ie = new XElement("i");
                    Write(ie, item);
                    e.Add(ie);
                }
        }

        private static object Read(XElement e, Type declared, object existing)
        {
            if ((string)e.Attribute("null") == "1") return null;
            string tn = (string)e.Attribute("t");
            Type t = tn == null ? declared : (typeof(StateSerializer).Assembly.GetType(tn) ?? Type.GetType(tn, true));
            TypeConverter c = TextConverter(t);
            if (c != null) return c.ConvertFromInvariantString(e.Value);
            object obj = existing ?? Activator.CreateInstance(t, true);
            foreach (PropertyInfo p in t.GetProperties(BindingFlags.Public | BindingFlags.Instance))
            {
                if (p.GetIndexParameters().Length > 0 || obj is IList) continue;
                XElement pe = e.Element(p.Name);
                if (pe == null) continue;
                if (p.CanWrite && p.GetSetMethod() != null)
                    p.SetValue(obj, Read(pe, p.PropertyType, null), null);
                else
                    Read(pe, p.PropertyType, p.GetValue(obj, null));
            }
            IList list = obj is Core.DataSeries ds ? ds.Items : obj as IList;
            if (list != null)
            {
                list.Clear();
                Type itemType = t.IsGenericType ? t.GetGenericArguments()[0] : (t.BaseType != null && t.BaseType.IsGenericType ? t.BaseType.GetGenericArguments()[0] : typeof(object));
                foreach (XElement ie in e.Elements("i")) list.Add(Read(ie, itemType, null));
            }
            return obj;
        }
    }
}
