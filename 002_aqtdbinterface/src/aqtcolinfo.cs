namespace aqtdbinterface
{
    /// <summary>One column of a result set, as SQLDescribeCol reports it (aqtquery.Columns, 1-based).</summary>
    public class aqtcolinfo
    {
        public string colname = "";
        /// <summary>The SQL data type (ODBC.SQL_*).</summary>
        public short coltype;
        /// <summary>Column size: characters for text, precision for numbers.</summary>
        public int collen;
        public short colscale;
        public bool nullable;
    }
}
