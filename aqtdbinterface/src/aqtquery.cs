using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using Microsoft.VisualBasic;

namespace aqtdbinterface
{
    /// <summary>
    /// One statement on a connection: prepare or run SQL with "?" parameters, describe the result
    /// columns, fetch rows as text, and report the driver's messages. aqtdb.CreateQuery makes it;
    /// CloseQuery frees it. Statement calls return the driver's code: 0 (SQL_SUCCESS), 1
    /// (SQL_SUCCESS_WITH_INFO, the message in GetError and GetDiagInfo), 100 (SQL_NO_DATA) after
    /// the last row, negative on an error (message in GetError, SQLSTATE in GetSQLState).
    /// </summary>
    public class aqtquery : MarshalByRefObject
    {
        private IntPtr stmt;
        private bool dbug;
        private string errmsg = "";
        private string mvarSQLState = "";
        private string diaginfo = "";
        private int errorCount;
        private bool executing;
        private bool aborted;
        private bool paused;
        private int maxcollen;
        private int numFetches;
        private int preparedParms;
        private bool commitOnClose;
        private bool lobsToFiles;
        private short lobFileSeq;
        private readonly Stopwatch clock = new Stopwatch();
        private System.Windows.Forms.ToolStripStatusLabel statusLabel;
        private Collection mvarColumns = new Collection();
        private Collection mvarParms = new Collection();
        // Unmanaged value and length buffers of the bound parameters, kept until the next bind.
        private IntPtr[] parmBuffers = new IntPtr[0];
        private IntPtr[] parmLengths = new IntPtr[0];
        private int[] parmBufferBytes = new int[0];

        public aqtdb QueryDB;
        public aqtoptions Options;
        public string ObjectKey = "";
        public string query_id = "";
        /// <summary>The statement last prepared or run.</summary>
        public string sql = "";

        /// <summary>The result columns as aqtcolinfo, 1-based; filled by GetColInfo.</summary>
        public Collection Columns { get { return mvarColumns; } }

        /// <summary>The statement's parameters as aqtparminfo, 1-based (GetParmInfo, AddParm).</summary>
        public Collection Parms { get { return mvarParms; } }

        /// <summary>How many parameters the statement has.</summary>
        public int numparms { get { return mvarParms.Count > 0 ? mvarParms.Count : preparedParms; } }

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

        /// <summary>
        /// Accepts the mode; statements always run synchronously here (the unixODBC drivers offer no
        /// asynchronous execution, Properties.Supports_async), and AbortQuery cancels them from the
        /// window's events between fetches.
        /// </summary>
        public int SetAsyncMode(short mode)
        {
            return ODBC.SQL_SUCCESS;
        }

        // ---- Statement attributes ----

        public int SetMaxRows(ref int maxrows)
        {
            return Attr(ODBC.SQL_ATTR_MAX_ROWS, maxrows, "SetMaxRows");
        }

        public int SetQueryTimeout(int seconds)
        {
            return Attr(ODBC.SQL_ATTR_QUERY_TIMEOUT, seconds, "SetQueryTimeout");
        }

        public int SetCursorType(CURSORTYPEEnum cursorType)
        {
            return Attr(ODBC.SQL_ATTR_CURSOR_TYPE, (int)cursorType, "SetCursorType");
        }

        public int SetConcurrencyReadOnly()
        {
            return Attr(ODBC.SQL_ATTR_CONCURRENCY, (int)CONCURRENCYEnum.ReadOnly, "SetConcurrencyReadOnly");
        }

        /// <summary>
        /// Whether the driver may put off preparing until the statement runs. ODBC has no portable
        /// switch for it, so asking for an immediate prepare fails: the caller then knows that Prepare
        /// alone does not check the syntax.
        /// </summary>
        public int SetDeferredPrepare(bool deferred)
        {
            if (deferred) return ODBC.SQL_SUCCESS;
            errmsg = "This driver cannot be told to prepare statements immediately";
            return ODBC.SQL_ERROR;
        }

        private int Attr(int attribute, int value, string place)
        {
            return Check(ODBC.SQLSetStmtAttr(stmt, attribute, (IntPtr)value, 0), place);
        }

        /// <summary>The status bar label that shows this query's progress.</summary>
        public void SetQueryStatusLabel(System.Windows.Forms.ToolStripStatusLabel label)
        {
            statusLabel = label;
        }

        /// <summary>Commit when the query is closed (for connections outside a transaction).</summary>
        public void SetCommitOnQueryClose(bool commit)
        {
            commitOnClose = commit;
        }

        /// <summary>The number (1-99) in the names of the LOB files this query writes (aqtNN_row_col.dat).</summary>
        public void SetLobFileSeq(short seq)
        {
            lobFileSeq = seq;
        }

        // ---- Running ----

        public int Prepare(ref string sql)
        {
            Reset(sql);
            int rc = Check(ODBC.SQLPrepare(stmt, sql, ODBC.SQL_NTS), "Prepare");
            short n;
            if (ODBC.Succeeded(rc) && ODBC.Succeeded(ODBC.SQLNumParams(stmt, out n))) preparedParms = n;
            return rc;
        }

        /// <summary>Runs the prepared statement with the bound parameters.</summary>
        public int Execute(ref bool nowait)
        {
            return Run(() => ODBC.SQLExecute(stmt), "Execute");
        }

        public int ExecDirect(ref string sql)
        {
            Reset(sql);
            string text = sql;
            return Run(() => ODBC.SQLExecDirect(stmt, text, ODBC.SQL_NTS), "ExecDirect");
        }

        private void Reset(string text)
        {
            sql = text ?? "";
            errmsg = "";
            diaginfo = "";
            mvarSQLState = "";
            mvarColumns = new Collection();
            numFetches = 0;
            aborted = false;
            paused = false;
            clock.Restart();
        }

        private int Run(Func<short> call, string place)
        {
            executing = true;
            try
            {
                short rc = call();
                // A searched UPDATE or DELETE that touches no row ends with SQL_NO_DATA: that is no error.
                if (rc == ODBC.SQL_NO_DATA) rc = ODBC.SQL_SUCCESS;
                // a change made in a transaction is counted on its connection until Commit or Rollback
                short ncols;
                int rows = ODBC.Succeeded(rc) && QueryDB != null && QueryDB.InTransaction()
                    && ODBC.Succeeded(ODBC.SQLNumResultCols(stmt, out ncols)) && ncols == 0 ? GetNumRows() : 0;
                if (rows > 0) { QueryDB.NumUpdates++; QueryDB.NumRowsUpdated += rows; }
                return Check(rc, place);
            }
            finally
            {
                executing = false;
            }
        }

        /// <summary>Moves to the next result set of the statement; false when there is none.</summary>
        public bool NextResults()
        {
            short rc = ODBC.SQLMoreResults(stmt);
            if (rc == ODBC.SQL_NO_DATA) return false;
            if (Check(rc, "NextResults") < 0) return false;
            mvarColumns = new Collection();
            return true;
        }

        /// <summary>Cancels the statement; the next fetch ends the rows.</summary>
        public void AbortQuery()
        {
            aborted = true;
            if (stmt != IntPtr.Zero) ODBC.SQLCancel(stmt);
        }

        /// <summary>Stops the fetch after the current row until UnPauseQuery; the cursor stays open.</summary>
        public void PauseQuery()
        {
            paused = true;
            if (statusLabel != null) statusLabel.Text = "Query paused after " + numFetches + " rows";
        }

        public void UnPauseQuery()
        {
            paused = false;
        }

        public bool IsAborted()
        {
            return aborted;
        }

        public bool IsExecuting()
        {
            return executing;
        }

        /// <summary>"Executing", "Paused", "Aborted", "Fetching" (rows read, more may come) or "Ready".</summary>
        public string GetStatus()
        {
            if (executing) return "Executing";
            if (aborted) return "Aborted";
            if (paused) return "Paused";
            return numFetches > 0 ? "Fetching" : "Ready";
        }

        // ---- Parameters ----

        /// <summary>Describes the prepared statement's parameters into Parms (SQLDescribeParam; VARCHAR where the driver cannot tell).</summary>
        public int GetParmInfo()
        {
            ClearParms();
            short n;
            int rc = Check(ODBC.SQLNumParams(stmt, out n), "GetParmInfo");
            if (rc < 0) return rc;
            preparedParms = n;
            for (ushort i = 1; i <= n; i++)
            {
                short type, scale, nullable;
                IntPtr size;
                if (!ODBC.Succeeded(ODBC.SQLDescribeParam(stmt, i, out type, out size, out scale, out nullable)))
                {
                    type = ODBC.SQL_VARCHAR;
                    size = (IntPtr)255;
                    scale = 0;
                    nullable = 2;
                }
                AddParm("Parm" + i, type, (int)Math.Min((long)size, int.MaxValue), scale, nullable, ODBC.SQL_PARAM_INPUT);
            }
            return ODBC.SQL_SUCCESS;
        }

        public void ClearParms()
        {
            FreeParmBuffers();
            mvarParms = new Collection();
        }

        public void AddParm(string name, short type, int prec, short scale, short nulls, short ptype)
        {
            mvarParms.Add(new aqtparminfo
            {
                parmname = name ?? "",
                parmtype = type,
                parmprec = prec,
                parmscale = scale,
                parmnulls = nulls,
                parmptype = ptype == 0 ? ODBC.SQL_PARAM_INPUT : ptype,
                parmdtype = TypeText(type, prec, scale)
            });
        }

        private static string TypeText(short type, int prec, short scale)
        {
            string name = Enum.IsDefined(typeof(DBTypesEnum), type) ? ((DBTypesEnum)type).ToString() : "TYPE" + type;
            switch (type)
            {
                case ODBC.SQL_CHAR: case ODBC.SQL_VARCHAR: case ODBC.SQL_WCHAR: case ODBC.SQL_WVARCHAR:
                case ODBC.SQL_BINARY: case ODBC.SQL_VARBINARY:
                    return name + "(" + prec + ")";
                case ODBC.SQL_DECIMAL: case ODBC.SQL_NUMERIC:
                    return name + "(" + prec + "," + scale + ")";
                default:
                    return name;
            }
        }

        /// <summary>Sets the value of parameter n (1-based; Nothing for NULL). Takes effect at BindParms.</summary>
        public int SetParmValue(int n, object value)
        {
            if (n < 1 || n > mvarParms.Count)
            {
                errmsg = "Parameter " + n + " does not exist";
                return ODBC.SQL_ERROR;
            }
            ((aqtparminfo)mvarParms[n]).parmvalue = value == null ? null : Convert.ToString(value);
            return ODBC.SQL_SUCCESS;
        }

        /// <summary>New values for every parameter (values(1..n), or values(0..n-1) when the array has n elements), bound at once.</summary>
        public int SetParms(string[] values)
        {
            int n = mvarParms.Count;
            int first = values != null && values.Length > n ? 1 : 0;
            for (int i = 1; i <= n; i++)
            {
                int k = i - 1 + first;
                SetParmValue(i, values != null && k < values.Length ? values[k] : null);
            }
            return BindParms(true);
        }

        /// <summary>
        /// Binds every parameter's value as text (SQLBindParameter with SQL_C_WCHAR; the driver
        /// converts to the parameter's type). Output parameters get a buffer that GetParmValue reads.
        /// </summary>
        public int BindParms(bool bindAsChars)
        {
            FreeParmBuffers();
            int n = mvarParms.Count;
            parmBuffers = new IntPtr[n];
            parmLengths = new IntPtr[n];
            parmBufferBytes = new int[n];
            for (int i = 0; i < n; i++)
            {
                var p = (aqtparminfo)mvarParms[i + 1];
                string v = p.parmvalue;
                bool output = p.parmptype != ODBC.SQL_PARAM_INPUT;
                int chars = Math.Max(v == null ? 0 : v.Length, output ? Math.Min(Math.Max(p.parmprec, 255), 32000) : 0) + 1;
                // an output parameter's buffer is UTF-8 text: the MariaDB driver writes single bytes into a wide one
                Encoding enc = output ? Encoding.UTF8 : Encoding.Unicode;
                parmBufferBytes[i] = chars * (output ? 4 : 2);
                parmBuffers[i] = Marshal.AllocHGlobal(parmBufferBytes[i]);
                parmLengths[i] = Marshal.AllocHGlobal(IntPtr.Size);
                byte[] bytes = enc.GetBytes((v ?? "") + "\0");
                Marshal.Copy(bytes, 0, parmBuffers[i], bytes.Length);
                Marshal.WriteIntPtr(parmLengths[i], (IntPtr)(v == null ? ODBC.SQL_NULL_DATA : (bytes.Length - (output ? 1 : 2))));
                short sqltype = p.parmtype == 0 ? ODBC.SQL_VARCHAR : p.parmtype;
                long size = p.parmprec > 0 ? p.parmprec : Math.Max(v == null ? 1 : v.Length, 1);
                if (IsText(sqltype) || IsBinary(sqltype)) size = Math.Max(size, v == null ? 1 : v.Length);
                short ptype = p.parmptype == ODBC.SQL_RETURN_VALUE ? ODBC.SQL_PARAM_OUTPUT : p.parmptype;
                int rc = Check(ODBC.SQLBindParameter(stmt, (ushort)(i + 1), ptype, output ? ODBC.SQL_C_CHAR : ODBC.SQL_C_WCHAR, sqltype, (IntPtr)size, p.parmscale,
                    parmBuffers[i], (IntPtr)parmBufferBytes[i], parmLengths[i]), "BindParms");
                if (rc < 0) return rc;
            }
            return ODBC.SQL_SUCCESS;
        }

        /// <summary>The value parameter n (1-based) holds after Execute: what an output parameter received.</summary>
        public string GetParmValue(int n)
        {
            if (n < 1 || n > parmBuffers.Length) return n >= 1 && n <= mvarParms.Count ? ((aqtparminfo)mvarParms[n]).parmvalue : null;
            long len = (long)Marshal.ReadIntPtr(parmLengths[n - 1]);
            if (len == ODBC.SQL_NULL_DATA) return null;
            int bytes = len < 0 || len > parmBufferBytes[n - 1] - 2 ? parmBufferBytes[n - 1] - 2 : (int)len;
            byte[] buf = new byte[bytes];
            Marshal.Copy(parmBuffers[n - 1], buf, 0, bytes);
            string v = (((aqtparminfo)mvarParms[n]).parmptype != ODBC.SQL_PARAM_INPUT ? Encoding.UTF8 : Encoding.Unicode).GetString(buf);
            int nul = v.IndexOf('\0');
            return nul >= 0 ? v.Substring(0, nul) : v;
        }

        private void FreeParmBuffers()
        {
            if (parmBuffers.Length > 0 && stmt != IntPtr.Zero) ODBC.SQLFreeStmt(stmt, (ushort)ODBC.SQL_RESET_PARAMS);
            foreach (IntPtr p in parmBuffers) Marshal.FreeHGlobal(p);
            foreach (IntPtr p in parmLengths) Marshal.FreeHGlobal(p);
            parmBuffers = new IntPtr[0];
            parmLengths = new IntPtr[0];
            parmBufferBytes = new int[0];
        }

        // ---- Results ----

        /// <summary>Describes the result columns into Columns; numcols gets their number (0: no result set).</summary>
        public int GetColInfo(ref short numcols)
        {
            short n;
            numcols = 0;
            int rc = Check(ODBC.SQLNumResultCols(stmt, out n), "GetColInfo");
            if (rc < 0) return rc;
            var cols = new Collection();
            for (ushort i = 1; i <= n; i++)
            {
                var name = new StringBuilder(256);
                short namelen, type, scale, nullable;
                IntPtr size;
                rc = Check(ODBC.SQLDescribeCol(stmt, i, name, (short)name.Capacity, out namelen, out type, out size, out scale, out nullable), "GetColInfo");
                if (rc < 0) return rc;
                int prec = (int)Math.Min((long)size, int.MaxValue);
                cols.Add(new aqtcolinfo
                {
                    colname = name.ToString(),
                    coltype = type,
                    colprec = prec,
                    collen = Math.Max(prec, 1),
                    colscale = scale,
                    colnulls = nullable,
                    ColNo = i
                });
            }
            mvarColumns = cols;
            numcols = n;
            return ODBC.SQL_SUCCESS;
        }

        /// <summary>
        /// Gets the fetch ready: values longer than maxlen characters are cut, and with blobsAsFiles
        /// (or alwaysBlobsAsFiles) binary LOB columns are written to files named in their cells;
        /// lobTypeInfo tells whether the result has such columns.
        /// </summary>
        public int BindCols(ref string caller, ref int maxlen, [Optional][DefaultParameterValue(false)] ref bool blobsAsFiles,
            [Optional][DefaultParameterValue(false)] ref bool lobTypeInfo, [Optional][DefaultParameterValue(false)] ref bool alwaysBlobsAsFiles,
            [Optional][DefaultParameterValue(false)] ref bool forFile)
        {
            maxcollen = maxlen;
            lobsToFiles = false;
            if (blobsAsFiles || alwaysBlobsAsFiles)
                foreach (aqtcolinfo c in mvarColumns)
                    if (c.coltype == ODBC.SQL_LONGVARBINARY) lobsToFiles = true;
            lobTypeInfo = lobsToFiles;
            return ODBC.SQL_SUCCESS;
        }

        /// <summary>Forgets the fetch settings of the last result set (before NextResults).</summary>
        public int UnBindCols()
        {
            lobsToFiles = false;
            return Check(ODBC.SQLFreeStmt(stmt, (ushort)ODBC.SQL_UNBIND), "UnBindCols");
        }

        /// <summary>
        /// Fetches the next row into data(1..n) as text (NULL as Nothing). Returns 0 with a row, 100
        /// after the last row, 2 while paused, anything else on an error or abort. maxlen (when above 0)
        /// caps each value; rtrim drops trailing spaces. The other flags are accepted for the callers'
        /// sake and change nothing.
        /// </summary>
        public int FetchOne(ref string[] data, ref int maxlen, [Optional][DefaultParameterValue(null)] object colinfo,
            [Optional][DefaultParameterValue(false)] ref bool p4, [Optional][DefaultParameterValue(false)] ref bool showlen,
            [Optional][DefaultParameterValue(false)] ref bool p6, [Optional][DefaultParameterValue(false)] ref bool p7,
            [Optional][DefaultParameterValue(false)] ref bool p8, [Optional][DefaultParameterValue(false)] ref bool rtrim,
            [Optional][DefaultParameterValue("")] ref string p10, [Optional][DefaultParameterValue("")] ref string p11,
            [Optional][DefaultParameterValue("")] ref string p12, [Optional][DefaultParameterValue(false)] ref bool ebcdic,
            [Optional][DefaultParameterValue(false)] ref bool p14)
        {
            return FetchRow(ref data, maxlen, rtrim);
        }

        /// <summary>FetchOne's work: the next row into data(1..n), each value at most maxlen characters.</summary>
        internal int FetchRow(ref string[] data, int maxlen, bool rtrim)
        {
            if (aborted) return ODBC.SQL_ERROR;
            if (paused) return ODBC.SQL_STILL_EXECUTING;
            if (mvarColumns.Count == 0)
            {
                short n = 0;
                int drc = GetColInfo(ref n);
                if (drc != ODBC.SQL_SUCCESS) return drc;
            }
            short rc = ODBC.SQLFetch(stmt);
            if (rc == ODBC.SQL_NO_DATA) return ODBC.SQL_NO_DATA;
            int crc = Check(rc, "FetchOne");
            if (crc < 0) return crc;
            numFetches++;
            int cols = mvarColumns.Count;
            if (data == null || data.Length < cols + 1) data = new string[cols + 1];
            int limit = maxlen > 0 ? maxlen : maxcollen > 0 ? maxcollen : Options != null ? Options.maxcol : 0;
            for (int i = 1; i <= cols; i++)
            {
                string v;
                crc = GetColumnText(i, limit, out v);
                if (crc < 0) return crc;
                if (v != null && rtrim) v = v.TrimEnd(' ');
                data[i] = v;
            }
            return ODBC.SQL_SUCCESS;
        }

        /// <summary>One column of the current row as text, at most limit characters (0: all).</summary>
        private int GetColumnText(int col, int limit, out string value)
        {
            value = null;
            var ci = (aqtcolinfo)mvarColumns[col];
            bool binary = IsBinary(ci.coltype);
            bool asText = binary && Options != null && Options.optbin == 1;
            if (binary && !asText && lobsToFiles && ci.coltype == ODBC.SQL_LONGVARBINARY) return GetLobFile(col, out value);
            var sb = new StringBuilder();
            var raw = binary ? new MemoryStream() : null;
            // A hex digit pair per byte, so half the limit in bytes.
            int units = !binary || asText ? limit : limit > 0 ? (limit + 1) / 2 : 0;
            int rc = ReadData(col, binary ? ODBC.SQL_C_BINARY : ODBC.SQL_C_WCHAR, units,
                (buf, len) =>
                {
                    if (binary) { var b = new byte[len]; Marshal.Copy(buf, b, 0, len); raw.Write(b, 0, len); }
                    else sb.Append(Marshal.PtrToStringUni(buf, len / 2));
                });
            if (rc == ODBC.SQL_NULL_DATA) return ODBC.SQL_SUCCESS;
            if (rc < 0) return rc;
            if (asText) value = TextValue(Encoding.UTF8.GetString(raw.ToArray()).TrimEnd('\0'), ci.coltype);
            else value = binary ? BinaryText(raw.ToArray()) : TextValue(sb.ToString(), ci.coltype);
            if (limit > 0 && value.Length > limit) value = value.Substring(0, limit);
            return ODBC.SQL_SUCCESS;
        }

        /// <summary>
        /// Reads a column of the current row in pieces with SQLGetData and hands each piece to take.
        /// Stops after about limit units (characters or bytes; 0 for no limit). Returns SQL_SUCCESS,
        /// SQL_NULL_DATA for a NULL value, or the driver's error code.
        /// </summary>
        private int ReadData(int col, short ctype, int limit, Action<IntPtr, int> take)
        {
            const int chunk = 32768;
            bool wide = ctype == ODBC.SQL_C_WCHAR;
            int unit = wide ? 2 : 1;
            IntPtr buf = Marshal.AllocHGlobal(chunk + 2);
            try
            {
                long taken = 0;
                while (true)
                {
                    IntPtr ind;
                    short rc = ODBC.SQLGetData(stmt, (ushort)col, ctype, buf, (IntPtr)chunk, out ind);
                    if (rc == ODBC.SQL_NO_DATA) return ODBC.SQL_SUCCESS;
                    // SQL_SUCCESS_WITH_INFO here only says the value goes on in the next piece.
                    if (rc < 0) return Check(rc, "GetData");
                    long total = (long)ind;
                    if (total == ODBC.SQL_NULL_DATA) return ODBC.SQL_NULL_DATA;
                    // The part in the buffer: all of it when the rest is longer or of unknown length
                    // (text pieces end with a NUL, which is not part of the value).
                    int room = wide ? chunk - 2 : chunk;
                    int got = (total == ODBC.SQL_NO_TOTAL || total > room) ? room : (int)total;
                    take(buf, got);
                    taken += got / unit;
                    if (rc == ODBC.SQL_SUCCESS || (limit > 0 && taken >= limit)) return ODBC.SQL_SUCCESS;
                }
            }
            finally
            {
                Marshal.FreeHGlobal(buf);
            }
        }

        /// <summary>
        /// Writes a BLOB value to lobfiledir\aqtNN_row_col.dat and gives the file's path (Nothing for
        /// NULL); a value no bigger than Options.OnlyShowLOBSBiggerThan bytes is shown as hex instead.
        /// </summary>
        private int GetLobFile(int col, out string value)
        {
            value = null;
            var raw = new MemoryStream();
            int rc = ReadData(col, ODBC.SQL_C_BINARY, 0, (buf, len) => { var b = new byte[len]; Marshal.Copy(buf, b, 0, len); raw.Write(b, 0, len); });
            if (rc == ODBC.SQL_NULL_DATA) return ODBC.SQL_SUCCESS;
            if (rc < 0) return rc;
            if (Options != null && raw.Length <= Options.OnlyShowLOBSBiggerThan)
            {
                value = BinaryText(raw.ToArray());
                return ODBC.SQL_SUCCESS;
            }
            string dir = Options != null && Options.lobfiledir != "" ? Options.lobfiledir : Path.GetTempPath();
            Directory.CreateDirectory(dir);
            value = Path.Combine(dir, "aqt" + lobFileSeq.ToString("00") + "_" + numFetches + "_" + col + ".dat");
            File.WriteAllBytes(value, raw.ToArray());
            return ODBC.SQL_SUCCESS;
        }

        private string BinaryText(byte[] bytes)
        {
            bool spaced = Options != null && Options.BinaryData_AddSpace;
            var sb = new StringBuilder(bytes.Length * 3 + 4);
            sb.Append(QueryDB != null ? QueryDB.format_binstart : "0x");
            for (int i = 0; i < bytes.Length; i++)
            {
                if (spaced && i > 0) sb.Append(' ');
                sb.Append(bytes[i].ToString("X2"));
            }
            sb.Append(QueryDB != null ? QueryDB.format_binend : "");
            return sb.ToString();
        }

        private string TextValue(string v, short type)
        {
            if (Options == null) return v;
            if (Options.replace_hex00) v = v.Replace('\0', ' ');
            // "2024-05-01 00:00:00" (any zero fraction) becomes "2024-05-01" unless zero times are wanted.
            if (!Options.show_zero_time && (type == ODBC.SQL_TYPE_TIMESTAMP || type == ODBC.SQL_TIMESTAMP) && v.Length > 10
                && v.Substring(10).TrimEnd('0', '.') == " 00:00:")
                v = v.Substring(0, 10);
            return v;
        }

        private static bool IsBinary(short type)
        {
            return type == ODBC.SQL_BINARY || type == ODBC.SQL_VARBINARY || type == ODBC.SQL_LONGVARBINARY;
        }

        private static bool IsText(short type)
        {
            return type == ODBC.SQL_CHAR || type == ODBC.SQL_VARCHAR || type == ODBC.SQL_LONGVARCHAR
                || type == ODBC.SQL_WCHAR || type == ODBC.SQL_WVARCHAR || type == ODBC.SQL_WLONGVARCHAR;
        }

        /// <summary>Rows fetched so far.</summary>
        public int GetNumFetches()
        {
            return numFetches;
        }

        /// <summary>Rows the last INSERT, UPDATE or DELETE changed (-1 when the driver cannot tell).</summary>
        public int GetNumRows()
        {
            IntPtr n;
            return ODBC.Succeeded(ODBC.SQLRowCount(stmt, out n)) ? (int)(long)n : -1;
        }

        /// <summary>Seconds since the statement began.</summary>
        public double GetQueryTime()
        {
            return clock.Elapsed.TotalSeconds;
        }

        /// <summary>
        /// What is known about the last statement: rows affected (or fetched), the query number, the
        /// number of driver errors and, in lockweight, the seconds it took. ODBC reports no lock, sort or
        /// scan figures, so those are 0.
        /// </summary>
        public void GetQueryStats(ref long sqlrows, ref int cursor_no, ref long sqlerrors, ref float lockweight, ref float rowsinserted,
            ref float rowsupdated, ref float rowsdeleted, ref float orderbys, ref float tempscans, ref float tablescans, ref float sortscans)
        {
            int affected = GetNumRows();
            sqlrows = numFetches > 0 ? numFetches : Math.Max(affected, 0);
            int id;
            cursor_no = int.TryParse(query_id, out id) ? id : 0;
            sqlerrors = errorCount;
            lockweight = (float)GetQueryTime();
            rowsinserted = rowsupdated = rowsdeleted = orderbys = tempscans = tablescans = sortscans = 0;
        }

        // ---- Messages ----

        public string GetError()
        {
            return errmsg;
        }

        public string GetSQLState()
        {
            return mvarSQLState;
        }

        /// <summary>The driver's diagnostic records of the last call, "[SQLSTATE] (native) message" each.</summary>
        public string GetDiagInfo()
        {
            return diaginfo;
        }

        /// <summary>Forgets the diagnostics of earlier calls.</summary>
        public void ResetDiagInfo()
        {
            diaginfo = "";
            errmsg = "";
            mvarSQLState = "";
        }

        /// <summary>The key aqtdbenv.GetQuery finds this query by (connection and query number).</summary>
        public string GetKey()
        {
            return (QueryDB != null ? QueryDB.connection_id : "") + ":" + ObjectKey;
        }

        /// <summary>Frees the statement (committing first where SetCommitOnQueryClose asked) and takes it off its connection's list.</summary>
        public void CloseQuery(ref string place, [Optional][DefaultParameterValue(true)] ref bool remove)
        {
            if (stmt != IntPtr.Zero)
            {
                FreeParmBuffers();
                ODBC.SQLFreeHandle(ODBC.SQL_HANDLE_STMT, stmt);
                stmt = IntPtr.Zero;
                if (commitOnClose && QueryDB != null && !QueryDB.InTransaction()) QueryDB.Commit();
            }
            if (remove && QueryDB != null && QueryDB.Queries != null && ObjectKey != "" && QueryDB.Queries.Contains(ObjectKey))
                QueryDB.Queries.Remove(ObjectKey);
        }

        /// <summary>
        /// The driver's diagnostics after a call: on an error or SQL_SUCCESS_WITH_INFO the message goes
        /// to GetError and GetDiagInfo and the SQLSTATE to GetSQLState. Returns rc.
        /// </summary>
        private int Check(short rc, string place)
        {
            if (rc == ODBC.SQL_SUCCESS || rc == ODBC.SQL_NO_DATA) return rc;
            string state;
            int nativeError;
            string diag = ODBC.GetDiagnostics(ODBC.SQL_HANDLE_STMT, stmt, out state, out nativeError);
            if (diag == "" && rc == ODBC.SQL_SUCCESS_WITH_INFO) return rc;
            mvarSQLState = state;
            diaginfo = diag == "" ? "" : "[" + state + "] (" + nativeError + ") " + diag;
            errmsg = diag != "" ? diag : place + " failed (rc=" + rc + ")";
            if (rc < 0) errorCount++;
            if (dbug && QueryDB != null)
            {
                string p = "query " + query_id + " " + place + " rc=" + rc;
                string blank = "";
                QueryDB.mod_trace_db(ref p, ref diaginfo, ref blank, ref blank, ref blank, ref blank, ref blank, ref blank);
            }
            return rc;
        }
    }
}
