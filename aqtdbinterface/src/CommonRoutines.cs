using System;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;

namespace aqtdbinterface
{
    /// <summary>Small helpers shared by the classes of the ODBC layer.</summary>
    internal static class CommonRoutines
    {
        /// <summary>The length of an integer attribute value for SQLSetConnectAttr.</summary>
        internal const int INTLEN = 4;

        /// <summary>
        /// Removes every "name=value;" pair called name (any case; a value may be in braces) from a
        /// connection string. What is left ends with ";" unless it is empty, so a new pair can be appended.
        /// </summary>
        internal static string RemoveParm(string connect, string name)
        {
            string rest = Regex.Replace(connect ?? "", @"(^|;)\s*" + Regex.Escape(name) + @"\s*=\s*(\{[^}]*\}|[^;]*)", "$1", RegexOptions.IgnoreCase);
            rest = Regex.Replace(rest, ";{2,}", ";").TrimStart(';');
            return rest.Length == 0 || rest.EndsWith(";") ? rest : rest + ";";
        }

        /// <summary>An unmanaged copy of s (UTF-16 when unicode, else the platform's ANSI); free it with Marshal.FreeHGlobal.</summary>
        internal static IntPtr StringToBuffer(string s, bool unicode)
        {
            return unicode ? Marshal.StringToHGlobalUni(s) : Marshal.StringToHGlobalAnsi(s);
        }

        internal static void msg_box(string msg)
        {
            System.Windows.Forms.MessageBox.Show(msg, "aqtdbinterface");
        }
    }
}
