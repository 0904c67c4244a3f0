namespace aqtdbinterface
{
    /// <summary>One column of a result set, as SQLDescribeCol reports it (aqtquery.Columns, 1-based).</summary>
    public class aqtcolinfo
    {
        public string colname = "";
        /// <summary>The SQL data type (ODBC.SQL_*).</summary>
        public short coltype;
        /// <summary>Column size: characters for text, digits for numbers.</summary>
        public int colprec;
        /// <summary>Characters a value can take when shown (the column size, at least 1).</summary>
        public int collen;
        public short colscale;
        /// <summary>0 NOT NULL, 1 nullable, 2 unknown (SQL_NULLABLE_*).</summary>
        public short colnulls;
        /// <summary>Parameter type where the column stands for a procedure parameter (0 otherwise).</summary>
        public short colptype;
        /// <summary>The column's position in the result, from 1.</summary>
        public int ColNo;
        /// <summary>Free for the caller (the program keeps its own column objects here).</summary>
        public object Tag;
        /// <summary>The query-builder column this result column came from, when there is one.</summary>
        public object QBCol;
    }
}
