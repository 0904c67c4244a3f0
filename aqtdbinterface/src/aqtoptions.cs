using System;

namespace aqtdbinterface
{
    /// <summary>
    /// The settings every query of a connection starts with (the program copies its per-database
    /// options here in setup_aqtoptions).
    /// </summary>
    public class aqtoptions : MarshalByRefObject
    {
        /// <summary>0: run queries synchronously; 1: asynchronously where the driver can.</summary>
        public short AsyncMode;
        /// <summary>The longest value (in characters) a fetch returns when the caller gives no limit.</summary>
        public int maxcol = 200;
        /// <summary>Binary values: 0 as a hex literal (aqtdb.format_binstart + hex + format_binend), 1 as text (the bytes read as UTF-8).</summary>
        public short optbin;
        /// <summary>A space between the hex digits of each byte of a binary value.</summary>
        public bool BinaryData_AddSpace;
        /// <summary>NUL characters in text values become spaces.</summary>
        public bool replace_hex00;
        /// <summary>False: a timestamp at midnight is shown as its date only.</summary>
        public bool show_zero_time = true;
        /// <summary>Where BLOB values are written as files (aqtNN... names) when a query asks for it.</summary>
        public string lobfiledir = "";
        /// <summary>BLOB values up to this many bytes are shown as hex even when files are asked for (0: always files).</summary>
        public long OnlyShowLOBSBiggerThan;

        // Settings the program keeps with the connection; the ODBC calls here do not depend on them.
        public bool do_unicode = true;
        public bool deferred_prepare = true;
        public bool unicode_cols;
        public bool Use_GetData = true;
        public bool showblob;
        public bool show_blobs = true;
        public bool show_clobs;
        public bool show_longvarchar;
        public bool BindAsChar;
        public bool cont_on_fetch_err;
        public bool always_use_period_delim;
        public bool use_comma_dec_delimiter;
        public bool show_varchar_len;
        public string date_format = "";
        public string time_format = "";
        public bool SupportUnSignedColumns;
        public bool BindTimestampToChar;
        public int BitDisplayOption;
        /// <summary>The cfg file's "tsfix" (timestamps need the driver's workaround).</summary>
        public bool TimeStampFix;
        /// <summary>Column types need correcting (Vertica).</summary>
        public bool ColtypeFix;

        /// <summary>Every setting as "name=value;" (for the trace).</summary>
        public string GetOptions()
        {
            var sb = new System.Text.StringBuilder();
            foreach (var f in GetType().GetFields())
                sb.Append(f.Name).Append('=').Append(f.GetValue(this)).Append(';');
            return sb.ToString();
        }
    }
}
