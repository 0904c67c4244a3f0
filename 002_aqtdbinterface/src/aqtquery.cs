using System;
using System.Runtime.InteropServices;
using System.Text;
using Microsoft.VisualBasic;

namespace aqtdbinterface
{
    /// <summary>
    /// One statement on a connection: prepare or run SQL, describe the result columns, fetch rows as
    /// text, and report the driver's errors. aqtdb.CreateQuery makes it; CloseQuery frees it.
    /// Every method returns 0 (ODBC.SQL_SUCCESS) when it worked, 100 (SQL_NO_DATA) at the end of the
    /// rows, and otherwise the driver's return code with the message in GetError.
    /// </summary>
    public class aqtquery : MarshalByRefObject
    {
        private IntPtr stmt;
        private bool dbug;
        private string errmsg = "";
        private string mvarSQLState = "";
        private int nativeError;
        private bool executing;
        private short asyncMode;
        private int maxcollen = 500;
        private Collection mvarColumns = new Collection();

        public aqtdb QueryDB;
        public aqtoptions Options;
        public string ObjectKey = "";
        public string query_id = "";

        /// <summary>The result columns as aqtcolinfo, 1-based; filled by GetColInfo.</summary>
        public Collection Columns { get { return mvarColumns; } }

        internal IntPtr StatementHandle { get { return stmt; } }

        public int AllocStmt(ref IntPtr envHandle, ref IntPtr dbHandle)
        {
            short rc = ODBC.SQLAllocHandle(ODBC.SQL_HANDLE_STMT, dbHandle, out stmt);
            if (!ODBC.Succeeded(rc))
            {
                stmt = IntPtr.Zero;
                return rc;
            }
            return ODBC.SQL_SUCCESS;
        }

        public void SetDebug(ref bool DebugMode)
        {
            dbug = DebugMode;
        }

        /// <summary>Remembers the mode; statements run synchronously, which every driver supports.</summary>
        public void SetAsyncMode(short mode)
        {
            asyncMode = mode;
        }

        public int SetMaxRows(ref int maxrows)
        {
            return Check(ODBC.SQLSetStmtAttr(stmt, ODBC.SQL_ATTR_MAX_ROWS, (IntPtr)maxrows, 0), "SetMaxRows");
        }

        public int Prepare(ref string sql)
        {
            mvarColumns = new Collection();
            return Check(ODBC.SQLPrepare(stmt, sql, ODBC.SQL_NTS), "Prepare");
        }

        /// <summary>Runs the prepared statement.</summary>
        public int Execute(ref bool nowait)
        {
            return Run(() => ODBC.SQLExecute(stmt), "Execute");
        }

        public int ExecDirect(ref string sql)
        {
            mvarColumns = new Collection();
            string text = sql;
            return Run(() => ODBC.SQLExecDirect(stmt, text, ODBC.SQL_NTS), "ExecDirect");
        }

        private int Run(Func<short> call, string place)
        {
            executing = true;
            try
            {
                short rc = call();
                // A searched UPDATE or DELETE that touches no row ends with SQL_NO_DATA: that is no error.
                if (rc == ODBC.SQL_NO_DATA) rc = ODBC.SQL_SUCCESS;
                return Check(rc, place);
            }
            finally
            {
                executing = false;
            }
        }

        /// <summary>Describes the result columns into Columns; numcols gets their number.</summary>
        public int GetColInfo(ref short numcols)
        {
            short n;
            int rc = Check(ODBC.SQLNumResultCols(stmt, out n), "GetColInfo");
            numcols = 0;
            if (rc != ODBC.SQL_SUCCESS) return rc;
            var cols = new Collection();
            for (ushort i = 1; i <= n; i++)
            {
                var name = new StringBuilder(256);
                short namelen, type, scale, nullable;
                IntPtr size;
                rc = Check(ODBC.SQLDescribeCol(stmt, i, name, (short)name.Capacity, out namelen, out type, out size, out scale, out nullable), "GetColInfo");
                if (rc != ODBC.SQL_SUCCESS) return rc;
                cols.Add(new aqtcolinfo
                {
                    colname = name.ToString(),
                    coltype = type,
                    collen = (int)Math.Min((long)size, int.MaxValue),
                    colscale = scale,
                    nullable = nullable == ODBC.SQL_NULLABLE
                });
            }
            mvarColumns = cols;
            numcols = n;
            return ODBC.SQL_SUCCESS;
        }

        /// <summary>Sets how many characters of each value FetchOne returns at most.</summary>
        public int BindCols(ref string caller, ref int maxlen, [Optional][DefaultParameterValue(false)] ref bool blobsAsFiles,
            [Optional][DefaultParameterValue(false)] ref bool lobTypeInfo, [Optional][DefaultParameterValue(false)] ref bool alwaysBlobsAsFiles,
            [Optional][DefaultParameterValue(false)] ref bool forGrid)
        {
            maxcollen = maxlen > 0 ? maxlen : 500;
            return ODBC.SQL_SUCCESS;
        }

        /// <summary>
        /// Fetches the next row into data(1..n) as text (null values as Nothing). Returns 0 with a row,
        /// 100 after the last row, anything else on an error.
        /// </summary>
        public int FetchOne(ref string[] data, ref int maxlen, [Optional][DefaultParameterValue(null)] object colinfo,
            [Optional][DefaultParameterValue(false)] ref bool p4, [Optional][DefaultParameterValue(false)] ref bool showlen,
            [Optional][DefaultParameterValue(false)] ref bool p6, [Optional][DefaultParameterValue(false)] ref bool binaryAsHex,
            [Optional][DefaultParameterValue(false)] ref bool p8, [Optional][DefaultParameterValue(false)] ref bool rtrim,
            [Optional][DefaultParameterValue("")] ref string p10, [Optional][DefaultParameterValue("")] ref string p11,
            [Optional][DefaultParameterValue("")] ref string p12, [Optional][DefaultParameterValue(false)] ref bool p13,
            [Optional][DefaultParameterValue(false)] ref bool p14)
        {
            return FetchRow(ref data, maxlen, rtrim);
        }

        /// <summary>FetchOne's work: the next row into data(1..n), each value at most maxlen characters.</summary>
        internal int FetchRow(ref string[] data, int maxlen, bool rtrim)
        {
            short rc = ODBC.SQLFetch(stmt);
            if (rc == ODBC.SQL_NO_DATA) return ODBC.SQL_NO_DATA;
            int crc = Check(rc, "FetchOne");
            if (crc != ODBC.SQL_SUCCESS) return crc;
            int n = mvarColumns.Count;
            if (data == null || data.Length < n + 1) data = new string[n + 1];
            int limit = maxlen > 0 ? maxlen : maxcollen;
            for (int i = 1; i <= n; i++)
            {
                string v;
                crc = GetColumnText(i, limit, out v);
                if (crc != ODBC.SQL_SUCCESS) return crc;
                if (v != null && rtrim) v = v.TrimEnd(' ');
                data[i] = v;
            }
            return ODBC.SQL_SUCCESS;
        }

        /// <summary>One column of the current row as text, at most limit characters; binary as hex digits.</summary>
        private int GetColumnText(int col, int limit, out string value)
        {
            value = null;
            var ci = (aqtcolinfo)mvarColumns[col];
            bool binary = ci.coltype == ODBC.SQL_BINARY || ci.coltype == ODBC.SQL_VARBINARY || ci.coltype == ODBC.SQL_LONGVARBINARY;
            const int chunk = 8192;
            IntPtr buf = Marshal.AllocHGlobal(chunk + 2);
            try
            {
                var sb = new StringBuilder();
                while (true)
                {
                    IntPtr ind;
                    short rc = ODBC.SQLGetData(stmt, (ushort)col, binary ? ODBC.SQL_C_BINARY : ODBC.SQL_C_WCHAR, buf, (IntPtr)chunk, out ind);
                    if (rc == ODBC.SQL_NO_DATA) break;
                    int crc = Check(rc, "GetData");
                    if (crc != ODBC.SQL_SUCCESS) return crc;
                    long total = (long)ind;
                    if (total == ODBC.SQL_NULL_DATA) return ODBC.SQL_SUCCESS;
                    // The part in the buffer: all of it when the rest is longer or unknown.
                    int room = binary ? chunk : chunk - 2;
                    int got = (total == ODBC.SQL_NO_TOTAL || total > room) ? room : (int)total;
                    if (binary)
                    {
                        byte[] bytes = new byte[got];
                        Marshal.Copy(buf, bytes, 0, got);
                        foreach (byte b in bytes) sb.Append(b.ToString("X2"));
                    }
                    else
                    {
                        sb.Append(Marshal.PtrToStringUni(buf, got / 2));
                    }
                    if (rc == ODBC.SQL_SUCCESS || (limit > 0 && sb.Length >= limit)) break;
                }
                value = limit > 0 && sb.Length > limit ? sb.ToString(0, limit) : sb.ToString();
                return ODBC.SQL_SUCCESS;
            }
            finally
            {
                Marshal.FreeHGlobal(buf);
            }
        }

        /// <summary>Rows the last INSERT, UPDATE or DELETE changed (-1 when the driver cannot tell).</summary>
        public int GetNumRows()
        {
            IntPtr n;
            return ODBC.Succeeded(ODBC.SQLRowCount(stmt, out n)) ? (int)(long)n : -1;
        }

        public string GetError()
        {
            return errmsg;
        }

        public string GetSQLState()
        {
            return mvarSQLState;
        }

        public bool IsExecuting()
        {
            return executing;
        }

        /// <summary>Frees the statement and takes it off its connection's list of queries.</summary>
        public void CloseQuery(ref string place, [Optional][DefaultParameterValue(true)] ref bool remove)
        {
            if (stmt != IntPtr.Zero)
            {
                ODBC.SQLFreeHandle(ODBC.SQL_HANDLE_STMT, stmt);
                stmt = IntPtr.Zero;
            }
            if (remove && QueryDB != null && QueryDB.Queries != null && ObjectKey != "" && QueryDB.Queries.Contains(ObjectKey))
                QueryDB.Queries.Remove(ObjectKey);
        }

        /// <summary>rc as the callers see it (SQL_SUCCESS_WITH_INFO counts as success); the driver's message on failure.</summary>
        private int Check(short rc, string place)
        {
            if (rc == ODBC.SQL_SUCCESS) return rc;
            string diag = ODBC.GetDiagnostics(ODBC.SQL_HANDLE_STMT, stmt, out mvarSQLState, out nativeError);
            if (rc == ODBC.SQL_SUCCESS_WITH_INFO) return ODBC.SQL_SUCCESS;
            errmsg = diag != "" ? diag : place + " failed (rc=" + rc + ")";
            if (dbug && QueryDB != null)
            {
                string p = "query " + query_id + " " + place;
                string blank = "";
                QueryDB.mod_trace_db(ref p, ref errmsg, ref blank, ref blank, ref blank, ref blank, ref blank, ref blank);
            }
            return rc;
        }
    }
}
