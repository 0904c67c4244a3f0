/*
 * Turns the program's argument shapes (ref strings, int window handles, short and int lengths)
 * into native ODBC driver-manager and installer calls and copies the results back. Success is
 * judged by Succeeded, so SQL_SUCCESS_WITH_INFO passes, while SQL_NO_DATA or an error ends the
 * listing loops, which ask first for SQL_FETCH_FIRST and then for SQL_FETCH_NEXT. A DSN change
 * goes first to the installer's SQLConfigDataSourceW; when that fails, or for any removal,
 * WriteDataSource checks the attributes, the driver and the DSN and writes odbc.ini itself. The
 * installer's config mode is shared process-wide state, and each method here that sets it to user
 * or system puts it back to both in a finally block.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;

namespace aqtdbinterface
{
    /// <summary>
    /// The ODBC API: P/Invoke declarations against the driver manager ("odbc32", which Mono maps to
    /// unixODBC's libodbc.so.2) and the installer ("odbccp32", mapped to libodbcinst.so.2 by
    /// aqtdbinterface.dll.config), the SQL_* constants, and the small wrappers with the argument shapes
    /// aqtdb and aqtquery call. Text goes through the wide (W) entry points; lengths of SQLLEN size are
    /// IntPtr, so the same code serves 32- and 64-bit driver managers.
    /// </summary>
    public static class ODBC
    {
        /// <summary>
        /// The names carry no file extension. Each extern binds on its first call, so a missing
        /// library shows up as DllNotFoundException at that call, not when the class loads.
        /// </summary>
        private const string Lib = "odbc32";
        private const string InstLib = "odbccp32";

        // Return codes
        public const short SQL_SUCCESS = 0;
        public const short SQL_SUCCESS_WITH_INFO = 1;
        public const short SQL_STILL_EXECUTING = 2;
        public const short SQL_NEED_DATA = 99;
        public const short SQL_NO_DATA = 100;
        public const short SQL_ERROR = -1;
        public const short SQL_INVALID_HANDLE = -2;
        /// <summary>
        /// The indicator and length markers are int, not short: they travel in SQLLEN or integer
        /// length arguments, while the return codes above are 16-bit SQLRETURN values.
        /// </summary>
        public const int SQL_NULL_DATA = -1;
        public const int SQL_NO_TOTAL = -4;
        public const int SQL_NTS = -3;
        public const short SQL_TRUE = 1;
        public const short SQL_FALSE = 0;

        // Handle types
        public const short SQL_HANDLE_ENV = 1;
        public const short SQL_HANDLE_DBC = 2;
        public const short SQL_HANDLE_STMT = 3;

        // Environment and connection attributes
        public const int SQL_ATTR_ODBC_VERSION = 200;
        public const int SQL_OV_ODBC3 = 3;
        public const int SQL_AUTOCOMMIT = 102;
        public const int SQL_AUTOCOMMIT_OFF = 0;
        public const int SQL_AUTOCOMMIT_ON = 1;
        public const int SQL_LOGIN_TIMEOUT = 103;
        public const int SQL_TXN_ISOLATION = 108;
        public const int SQL_ATTR_CURRENT_CATALOG = 109;

        // Statement attributes
        public const int SQL_ATTR_QUERY_TIMEOUT = 0;
        public const int SQL_ATTR_MAX_ROWS = 1;
        public const int SQL_ATTR_ASYNC_ENABLE = 4;
        public const int SQL_ATTR_CURSOR_TYPE = 6;
        public const int SQL_ATTR_CONCURRENCY = 7;

        // Transactions
        public const short SQL_COMMIT = 0;
        public const short SQL_ROLLBACK = 1;
        public const int SQL_TXN_READ_UNCOMMITTED = 1;
        public const int SQL_TXN_READ_COMMITTED = 2;
        public const int SQL_TXN_REPEATABLE_READ = 4;
        public const int SQL_TXN_SERIALIZABLE = 8;

        // SQLFreeStmt options
        public const short SQL_CLOSE = 0;
        public const short SQL_UNBIND = 2;
        public const short SQL_RESET_PARAMS = 3;

        // SQLGetInfo types
        public const int SQL_DATA_SOURCE_NAME = 2;
        public const int SQL_DRIVER_NAME = 6;
        public const int SQL_DRIVER_VER = 7;
        public const int SQL_SERVER_NAME = 13;
        public const int SQL_DBMS_NAME = 17;
        public const int SQL_DBMS_VER = 18;
        public const int SQL_IDENTIFIER_CASE = 28;
        public const int SQL_IDENTIFIER_QUOTE_CHAR = 29;
        public const int SQL_TXN_CAPABLE = 46;
        public const int SQL_USER_NAME = 47;
        public const int SQL_SCHEMA_USAGE = 91;
        public const int SQL_GETDATA_EXTENSIONS = 81;
        public const int SQL_KEYWORDS = 89;
        public const int SQL_NEED_LONG_DATA_LEN = 111;
        public const int SQL_ASYNC_MODE = 10021;
        public const int SQL_AM_NONE = 0;
        public const int SQL_AM_CONNECTION = 1;
        public const int SQL_AM_STATEMENT = 2;
        public const int SQL_GD_ANY_COLUMN = 1;

        // SQLDriverConnect completion
        public const short SQL_DRIVER_NOPROMPT = 0;
        public const short SQL_DRIVER_COMPLETE = 1;
        public const short SQL_DRIVER_PROMPT = 2;
        public const short SQL_DRIVER_COMPLETE_REQUIRED = 3;

        // SQLDataSources / SQLDrivers direction
        public const short SQL_FETCH_NEXT = 1;
        public const short SQL_FETCH_FIRST = 2;

        // SQL data types
        public const short SQL_UNKNOWN_TYPE = 0;
        public const short SQL_CHAR = 1;
        public const short SQL_NUMERIC = 2;
        public const short SQL_DECIMAL = 3;
        public const short SQL_INTEGER = 4;
        public const short SQL_SMALLINT = 5;
        public const short SQL_FLOAT = 6;
        public const short SQL_REAL = 7;
        public const short SQL_DOUBLE = 8;
        public const short SQL_DATETIME = 9;
        public const short SQL_VARCHAR = 12;
        public const short SQL_TYPE_DATE = 91;
        public const short SQL_TYPE_TIME = 92;
        public const short SQL_TYPE_TIMESTAMP = 93;
        /// <summary>
        /// SQL_DATE has the same value, 9, as SQL_DATETIME (the ODBC 2 date type and the ODBC 3
        /// verbose datetime type), so a switch on a data type cannot have both as case labels.
        /// </summary>
        public const short SQL_DATE = 9;
        public const short SQL_TIME = 10;
        public const short SQL_TIMESTAMP = 11;
        public const short SQL_LONGVARCHAR = -1;
        public const short SQL_BINARY = -2;
        public const short SQL_VARBINARY = -3;
        public const short SQL_LONGVARBINARY = -4;
        public const short SQL_BIGINT = -5;
        public const short SQL_TINYINT = -6;
        public const short SQL_BIT = -7;
        public const short SQL_WCHAR = -8;
        public const short SQL_WVARCHAR = -9;
        public const short SQL_WLONGVARCHAR = -10;
        public const short SQL_GUID = -11;

        // C data types
        public const short SQL_C_CHAR = 1;
        public const short SQL_C_WCHAR = -8;
        public const short SQL_C_BINARY = -2;
        public const short SQL_C_DEFAULT = 99;

        // Parameters
        public const short SQL_PARAM_INPUT = 1;
        public const short SQL_PARAM_INPUT_OUTPUT = 2;
        public const short SQL_PARAM_OUTPUT = 4;
        public const short SQL_RETURN_VALUE = 5;
        public const short SQL_NULLABLE = 1;

        // SQLColumns and friends: all tables, all types
        public const short SQL_INDEX_UNIQUE = 0;
        public const short SQL_INDEX_ALL = 1;
        public const short SQL_QUICK = 0;
        public const short SQL_ALL_TYPES = 0;

        /// <summary>
        /// Truncated output and other warnings come back as SQL_SUCCESS_WITH_INFO and count as
        /// success here. SQL_NO_DATA, SQL_NEED_DATA and SQL_STILL_EXECUTING do not.
        /// </summary>
        public static bool Succeeded(int rc) { return rc == SQL_SUCCESS || rc == SQL_SUCCESS_WITH_INFO; }

        // ---- Handles ----
        [DllImport(Lib)] public static extern short SQLAllocHandle(short HandleType, IntPtr InputHandle, out IntPtr OutputHandle);
        [DllImport(Lib)] public static extern short SQLFreeHandle(short HandleType, IntPtr Handle);
        [DllImport(Lib)] public static extern short SQLSetEnvAttr(IntPtr env, int Attribute, IntPtr Value, int StringLength);
        [DllImport(Lib)] public static extern short SQLEndTran(short HandleType, IntPtr Handle, short CompletionType);
        [DllImport(Lib)] public static extern short SQLDisconnect(IntPtr dbc);
        /// <summary>
        /// Two entry points for one function: the W form carries integer attributes, and the ANSI
        /// form carries string values held in ANSI buffers, so a byte length passed with them
        /// matches the buffer.
        /// </summary>
        [DllImport(Lib, EntryPoint = "SQLSetConnectAttrW")] private static extern short SQLSetConnectAttrW(IntPtr dbc, int Attribute, IntPtr Value, int StringLength);
        [DllImport(Lib, EntryPoint = "SQLSetConnectAttr")] private static extern short SQLSetConnectAttrA(IntPtr dbc, int Attribute, IntPtr Value, int StringLength);
        [DllImport(Lib, EntryPoint = "SQLGetConnectAttrW")] private static extern short SQLGetConnectAttrW(IntPtr dbc, int Attribute, out IntPtr Value, int BufferLength, out int StringLength);
        [DllImport(Lib)] private static extern short SQLGetFunctions(IntPtr dbc, ushort FunctionId, out ushort Supported);
        /// <summary>
        /// Declared with a raw byte buffer because an info value may be a string or a number;
        /// SQLGetInfo and SQLGetInfoL decode it.
        /// </summary>
        [DllImport(Lib, EntryPoint = "SQLGetInfoW")] private static extern short SQLGetInfoW(IntPtr dbc, ushort InfoType, byte[] InfoValue, short BufferLength, out short StringLength);
        [DllImport(Lib, EntryPoint = "SQLDriverConnectW", CharSet = CharSet.Unicode)]
        private static extern short SQLDriverConnectW(IntPtr dbc, IntPtr hwnd, string InConnectionString, short StringLength1,
            StringBuilder OutConnectionString, short BufferLength, out short StringLength2, ushort DriverCompletion);
        [DllImport(Lib, EntryPoint = "SQLGetDiagRecW", CharSet = CharSet.Unicode)]
        private static extern short SQLGetDiagRecW(short HandleType, IntPtr Handle, short RecNumber, StringBuilder Sqlstate,
            out int NativeError, StringBuilder MessageText, short BufferLength, out short TextLength);
        [DllImport(Lib, EntryPoint = "SQLDataSourcesW", CharSet = CharSet.Unicode)]
        private static extern short SQLDataSourcesW(IntPtr env, ushort Direction, StringBuilder ServerName, short BufferLength1,
            out short NameLength1, StringBuilder Description, short BufferLength2, out short NameLength2);
        [DllImport(Lib, EntryPoint = "SQLDriversW", CharSet = CharSet.Unicode)]
        private static extern short SQLDriversW(IntPtr env, ushort Direction, StringBuilder DriverDescription, short BufferLength1,
            out short DescriptionLength, [Out] char[] DriverAttributes, short BufferLength2, out short AttributesLength);

        // ---- Statements ----
        [DllImport(Lib, EntryPoint = "SQLPrepareW", CharSet = CharSet.Unicode)] public static extern short SQLPrepare(IntPtr stmt, string StatementText, int TextLength);
        [DllImport(Lib, EntryPoint = "SQLExecDirectW", CharSet = CharSet.Unicode)] public static extern short SQLExecDirect(IntPtr stmt, string StatementText, int TextLength);
        [DllImport(Lib)] public static extern short SQLExecute(IntPtr stmt);
        [DllImport(Lib)] public static extern short SQLFetch(IntPtr stmt);
        [DllImport(Lib)] public static extern short SQLMoreResults(IntPtr stmt);
        [DllImport(Lib)] public static extern short SQLCancel(IntPtr stmt);
        [DllImport(Lib)] public static extern short SQLFreeStmt(IntPtr stmt, ushort Option);
        [DllImport(Lib)] public static extern short SQLCloseCursor(IntPtr stmt);
        [DllImport(Lib)] public static extern short SQLNumResultCols(IntPtr stmt, out short ColumnCount);
        [DllImport(Lib)] public static extern short SQLRowCount(IntPtr stmt, out IntPtr RowCount);
        [DllImport(Lib)] public static extern short SQLNumParams(IntPtr stmt, out short ParameterCount);
        /// <summary>
        /// Integer statement attributes travel in Value itself, as an IntPtr holding the number; no
        /// buffer is passed.
        /// </summary>
        [DllImport(Lib, EntryPoint = "SQLSetStmtAttrW")] public static extern short SQLSetStmtAttr(IntPtr stmt, int Attribute, IntPtr Value, int StringLength);
        [DllImport(Lib, EntryPoint = "SQLDescribeColW", CharSet = CharSet.Unicode)]
        public static extern short SQLDescribeCol(IntPtr stmt, ushort ColumnNumber, StringBuilder ColumnName, short BufferLength,
            out short NameLength, out short DataType, out IntPtr ColumnSize, out short DecimalDigits, out short Nullable);
        [DllImport(Lib)]
        public static extern short SQLDescribeParam(IntPtr stmt, ushort ParameterNumber, out short DataType, out IntPtr ParameterSize,
            out short DecimalDigits, out short Nullable);
        [DllImport(Lib)]
        public static extern short SQLGetData(IntPtr stmt, ushort ColumnNumber, short TargetType, IntPtr TargetValue, IntPtr BufferLength, out IntPtr StrLen_or_Ind);
        /// <summary>
        /// Under ODBC the driver reads ParameterValue and StrLen_or_Ind at execution, not at
        /// binding. Both must point to memory that stays unmoved and alive until SQLExecute or
        /// SQLExecDirect returns.
        /// </summary>
        [DllImport(Lib)]
        public static extern short SQLBindParameter(IntPtr stmt, ushort ParameterNumber, short InputOutputType, short ValueType, short ParameterType,
            IntPtr ColumnSize, short DecimalDigits, IntPtr ParameterValue, IntPtr BufferLength, IntPtr StrLen_or_Ind);

        // ---- Catalog ----
        [DllImport(Lib, EntryPoint = "SQLTablesW", CharSet = CharSet.Unicode)]
        public static extern short SQLTables(IntPtr stmt, string Catalog, short l1, string Schema, short l2, string Table, short l3, string Types, short l4);
        [DllImport(Lib, EntryPoint = "SQLColumnsW", CharSet = CharSet.Unicode)]
        public static extern short SQLColumns(IntPtr stmt, string Catalog, short l1, string Schema, short l2, string Table, short l3, string Column, short l4);
        [DllImport(Lib, EntryPoint = "SQLPrimaryKeysW", CharSet = CharSet.Unicode)]
        public static extern short SQLPrimaryKeys(IntPtr stmt, string Catalog, short l1, string Schema, short l2, string Table, short l3);
        [DllImport(Lib, EntryPoint = "SQLForeignKeysW", CharSet = CharSet.Unicode)]
        public static extern short SQLForeignKeys(IntPtr stmt, string PkCatalog, short l1, string PkSchema, short l2, string PkTable, short l3,
            string FkCatalog, short l4, string FkSchema, short l5, string FkTable, short l6);
        [DllImport(Lib, EntryPoint = "SQLStatisticsW", CharSet = CharSet.Unicode)]
        public static extern short SQLStatistics(IntPtr stmt, string Catalog, short l1, string Schema, short l2, string Table, short l3, ushort Unique, ushort Reserved);
        [DllImport(Lib, EntryPoint = "SQLSpecialColumnsW", CharSet = CharSet.Unicode)]
        public static extern short SQLSpecialColumns(IntPtr stmt, ushort IdentifierType, string Catalog, short l1, string Schema, short l2, string Table, short l3, ushort Scope, ushort Nullable);
        [DllImport(Lib, EntryPoint = "SQLTablePrivilegesW", CharSet = CharSet.Unicode)]
        public static extern short SQLTablePrivileges(IntPtr stmt, string Catalog, short l1, string Schema, short l2, string Table, short l3);
        [DllImport(Lib, EntryPoint = "SQLProcedureColumnsW", CharSet = CharSet.Unicode)]
        public static extern short SQLProcedureColumns(IntPtr stmt, string Catalog, short l1, string Schema, short l2, string Proc, short l3, string Column, short l4);
        [DllImport(Lib, EntryPoint = "SQLGetTypeInfoW")]
        public static extern short SQLGetTypeInfo(IntPtr stmt, short DataType);

        // ---- Installer (odbcinst) ----
        [DllImport(InstLib, EntryPoint = "SQLConfigDataSourceW", CharSet = CharSet.Unicode)]
        private static extern bool SQLConfigDataSourceW(IntPtr hwndParent, ushort fRequest, string lpszDriver, string lpszAttributes);
        [DllImport(InstLib, EntryPoint = "SQLWriteDSNToIniW", CharSet = CharSet.Unicode)]
        private static extern bool SQLWriteDSNToIniW(string lpszDSN, string lpszDriver);
        [DllImport(InstLib, EntryPoint = "SQLRemoveDSNFromIniW", CharSet = CharSet.Unicode)]
        private static extern bool SQLRemoveDSNFromIniW(string lpszDSN);
        [DllImport(InstLib, EntryPoint = "SQLWritePrivateProfileStringW", CharSet = CharSet.Unicode)]
        private static extern bool SQLWritePrivateProfileStringW(string lpszSection, string lpszEntry, string lpszString, string lpszFilename);
        [DllImport(InstLib, EntryPoint = "SQLGetPrivateProfileStringW", CharSet = CharSet.Unicode)]
        private static extern int SQLGetPrivateProfileStringW(string lpszSection, string lpszEntry, string lpszDefault, [Out] char[] lpszRetBuffer, int cbRetBuffer, string lpszFilename);
        [DllImport(InstLib, EntryPoint = "SQLGetInstalledDriversW", CharSet = CharSet.Unicode)]
        private static extern bool SQLGetInstalledDriversW([Out] char[] lpszBuf, ushort cbBufMax, out ushort pcbBufOut);
        [DllImport(InstLib)]
        private static extern bool SQLSetConfigMode(ushort wConfigMode);
        [DllImport(InstLib, EntryPoint = "SQLPostInstallerErrorW", CharSet = CharSet.Unicode)]
        private static extern short SQLPostInstallerErrorW(int fErrorCode, string szErrorMsg);
        [DllImport(InstLib, EntryPoint = "SQLInstallerErrorW", CharSet = CharSet.Unicode)]
        private static extern short SQLInstallerErrorW(ushort iError, out int pfErrorCode, StringBuilder lpszErrorMsg, ushort cbErrorMsgMax, out ushort pcbErrorMsg);

        // ---- The shapes aqtdb calls ----

        public static int SQLAllocConnect(IntPtr env, ref IntPtr dbc)
        {
            return SQLAllocHandle(SQL_HANDLE_DBC, env, out dbc);
        }

        public static short SQLSetConnectAttrL(IntPtr dbc, int attribute, int value, int length)
        {
            // ODBC passes an integer attribute in the pointer argument itself, so the int is cast
            // to IntPtr rather than written to a buffer.
            return SQLSetConnectAttrW(dbc, attribute, (IntPtr)value, length);
        }

        /// <summary>A string attribute from an ANSI buffer (CommonRoutines.StringToBuffer(s, false)), length in bytes.</summary>
        public static short SQLSetConnectAttrP(IntPtr dbc, int attribute, IntPtr value, int length)
        {
            return SQLSetConnectAttrA(dbc, attribute, value, length);
        }

        /// <summary>Reads an integer connection attribute; 0 when the driver does not give it.</summary>
        public static int SQLGetConnectAttrL(IntPtr dbc, int attribute)
        {
            IntPtr v;
            int len;
            // A pointer-sized variable takes the value, so drivers that write a SQLULEN fit. Only
            // the low 32 bits are kept. A failed call returns 0, the same as an attribute whose
            // value really is 0.
            return Succeeded(SQLGetConnectAttrW(dbc, attribute, out v, 0, out len)) ? (int)(long)v : 0;
        }

        public static short SQLGetFunctions(IntPtr dbc, int function, ref short supported)
        {
            ushort s;
            short rc = SQLGetFunctions(dbc, (ushort)function, out s);
            // When the call fails, supported is set to 0, so callers treat a function they could
            // not ask about as unsupported.
            supported = Succeeded(rc) ? (short)s : (short)0;
            return rc;
        }

        /// <summary>String SQLGetInfo: value and returned_length are in characters.</summary>
        public static int SQLGetInfo(IntPtr dbc, int infoType, ref string value, int bufferSize, ref int returned_length)
        {
            // Two bytes per character plus room for a terminator. For example, bufferSize 255
            // gives 512 bytes.
            byte[] buf = new byte[(bufferSize + 1) * 2];
            short len;
            // BufferLength is a short, so it is capped at 32766 bytes, an even count that keeps
            // whole UTF-16 characters.
            short rc = SQLGetInfoW(dbc, (ushort)infoType, buf, (short)Math.Min(buf.Length, 32766), out len);
            if (Succeeded(rc))
            {
                // When the value is truncated, the driver reports the full length it wanted. It is
                // clamped to the buffer less the terminator: a reported 600 bytes with a 512-byte
                // buffer becomes 510, or 255 characters.
                int bytes = Math.Max(0, Math.Min((int)len, buf.Length - 2));
                // Clearing the low bit drops an odd trailing byte, so only whole UTF-16 code units
                // are decoded.
                value = Encoding.Unicode.GetString(buf, 0, bytes & ~1);
                returned_length = value.Length;
            }
            else
            {
                value = "";
                returned_length = 0;
            }
            return rc;
        }

        /// <summary>Numeric SQLGetInfo (SQLUSMALLINT or SQLUINTEGER); returned_length is the byte size read.</summary>
        public static int SQLGetInfoL(IntPtr dbc, int infoType, ref int value, int bufferSize, ref int returned_length)
        {
            // A fresh zeroed buffer: when a driver writes only a 2-byte SQLUSMALLINT, the upper
            // bytes stay 0 and the Int32 read below still gives its value.
            byte[] buf = new byte[8];
            short len;
            short rc = SQLGetInfoW(dbc, (ushort)infoType, buf, (short)buf.Length, out len);
            if (Succeeded(rc))
            {
                // BitConverter reads in the machine's byte order, which is also the order the
                // driver wrote the number in.
                value = BitConverter.ToInt32(buf, 0);
                // Numeric info types need not report a length: the size is known.
                returned_length = len > 0 ? len : bufferSize;
            }
            else
            {
                value = 0;
                returned_length = 0;
            }
            return rc;
        }

        public static int SQLDriverConnect(IntPtr dbc, int hwnd, ref string connectString, short length, ref string outString, short bufferLength,
            ref short outLength, short completion)
        {
            // One more than bufferLength so the terminator fits. The native call is given
            // bufferLength itself.
            var sb = new StringBuilder(bufferLength + 1);
            short outlen;
            // Without a window there is nothing a driver could prompt in. unixODBC takes a window
            // handle for a pointer to its own prompt structure, so outside Windows it never gets one:
            // missing details then fail with the driver's message.
            bool prompt = hwnd != 0 && Environment.OSVersion.Platform != PlatformID.Unix && Environment.OSVersion.Platform != PlatformID.MacOSX;
            // The string's length goes as SQL_NTS, so the driver manager finds its end by the
            // terminator and the length argument has no effect. When there is no prompt,
            // completion is forced to SQL_DRIVER_NOPROMPT.
            short rc = SQLDriverConnectW(dbc, prompt ? (IntPtr)hwnd : IntPtr.Zero, connectString, SQL_NTS, sb, bufferLength, out outlen,
                prompt ? (ushort)completion : (ushort)SQL_DRIVER_NOPROMPT);
            outString = sb.ToString();
            // A truncated result reports the full length the driver had, so the length is clamped
            // to what the StringBuilder actually holds.
            outLength = (short)Math.Min((int)outlen, outString.Length);
            return rc;
        }

        public static short SQLTransact(IntPtr env, IntPtr dbc, short completion)
        {
            // With a connection handle only that connection's transaction ends. Without one the
            // environment handle is used, which ends the transaction on every connection of that
            // environment.
            return dbc != IntPtr.Zero ? SQLEndTran(SQL_HANDLE_DBC, dbc, completion) : SQLEndTran(SQL_HANDLE_ENV, env, completion);
        }

        /// <summary>Every diagnostic record of a handle, one "[SQLSTATE] text" line each; the first SQLSTATE goes to sqlstate.</summary>
        public static string GetDiagnostics(short handleType, IntPtr handle, out string sqlstate, out int nativeError)
        {
            sqlstate = "";
            nativeError = 0;
            // A null handle has no records, so it gives an empty string with sqlstate "" and
            // nativeError 0.
            if (handle == IntPtr.Zero) return "";
            var all = new StringBuilder();
            // Asks for at most 49 records, starting at 1 as ODBC numbers them. A record number
            // past the last one gives SQL_NO_DATA, which ends the loop.
            for (short rec = 1; rec < 50; rec++)
            {
                // Room for the five-character SQLSTATE and its terminator.
                var state = new StringBuilder(6);
                var msg = new StringBuilder(2048);
                int native;
                short textlen;
                short rc = SQLGetDiagRecW(handleType, handle, rec, state, out native, msg, (short)msg.Capacity, out textlen);
                if (!Succeeded(rc)) break;
                // Only the first record sets sqlstate and nativeError; later records add only
                // their text.
                if (rec == 1) { sqlstate = state.ToString(); nativeError = native; }
                // Messages are joined with CRLF, with no separator before the first.
                if (all.Length > 0) all.Append("\r\n");
                all.Append(msg.ToString());
            }
            return all.ToString();
        }

        /// <summary>Every data source (user and system) as a name/description pair.</summary>
        public static System.Collections.Generic.List<string[]> ListDataSources(IntPtr env)
        {
            var list = new System.Collections.Generic.List<string[]>();
            // SQL_FETCH_FIRST lists both user and system data sources. After the first row, each
            // call asks for the next one.
            ushort dir = (ushort)SQL_FETCH_FIRST;
            while (true)
            {
                var name = new StringBuilder(256);
                var desc = new StringBuilder(1024);
                short l1, l2;
                // Names or descriptions longer than the buffers come back truncated with
                // SQL_SUCCESS_WITH_INFO and are still added, since that counts as success.
                // SQL_NO_DATA after the last source, or any error, ends the list.
                if (!Succeeded(SQLDataSourcesW(env, dir, name, (short)name.Capacity, out l1, desc, (short)desc.Capacity, out l2))) break;
                list.Add(new[] { name.ToString(), desc.ToString() });
                dir = (ushort)SQL_FETCH_NEXT;
            }
            return list;
        }

        /// <summary>Every installed driver as a name/attributes pair (attributes "key=value" separated by NULs).</summary>
        public static System.Collections.Generic.List<string[]> ListDrivers(IntPtr env)
        {
            var list = new System.Collections.Generic.List<string[]>();
            ushort dir = (ushort)SQL_FETCH_FIRST;
            while (true)
            {
                var name = new StringBuilder(256);
                var attrs = new char[4096]; // "key=value" pairs separated by NULs: no StringBuilder
                short l1, l2;
                if (!Succeeded(SQLDriversW(env, dir, name, (short)name.Capacity, out l1, attrs, (short)attrs.Length, out l2))) break;
                // l2 is the attribute length in characters as the driver reports it, which can
                // exceed the buffer when truncated. It is clamped to 0 through 4096 before the
                // string is built.
                list.Add(new[] { name.ToString(), new string(attrs, 0, Math.Max(0, Math.Min((int)l2, attrs.Length))) });
                dir = (ushort)SQL_FETCH_NEXT;
            }
            return list;
        }

        // ---- Installer calls the program makes (ODBC.SQLConfigDataSource) ----

        // SQLConfigDataSource requests
        public const int ODBC_ADD_DSN = 1;
        public const int ODBC_CONFIG_DSN = 2;
        public const int ODBC_REMOVE_DSN = 3;
        public const int ODBC_ADD_SYS_DSN = 4;
        public const int ODBC_CONFIG_SYS_DSN = 5;
        public const int ODBC_REMOVE_SYS_DSN = 6;

        /// <summary>
        /// Adds, changes or removes a DSN (request ODBC_ADD_DSN ... ODBC_REMOVE_SYS_DSN) for a driver
        /// named as in odbcinst.ini. attributes: "key=value" pairs separated by NULs (or ";"). Returns 1
        /// when done, 0 when not (the reason in SQLInstallerError). The driver's setup library does the
        /// work where it has one; for a driver without one (most under unixODBC) the pairs are written
        /// to odbc.ini directly. A removal is always done here, and fails when the user's odbc.ini (or
        /// the system's, for ODBC_REMOVE_SYS_DSN) does not hold the DSN. There is no window for a setup
        /// dialog under Mono.
        /// </summary>
        public static int SQLConfigDataSource(IntPtr hwndParent, int request, string driver, string attributes)
        {
            // Attributes without a NUL are read as ";"-separated pairs. Either way, trailing NULs
            // are dropped and a double NUL is added: "DSN=x;Driver=y;" becomes
            // "DSN=x\0Driver=y\0\0".
            string a = attributes ?? "";
            if (a.IndexOf('\0') < 0) a = a.Replace(';', '\0');
            a = a.TrimEnd('\0') + "\0\0";
            bool remove = request == ODBC_REMOVE_DSN || request == ODBC_REMOVE_SYS_DSN;
            // The installer is called without a window, whatever hwndParent is. A removal skips it
            // and goes straight to WriteDataSource.
            if (!remove && SQLConfigDataSourceW(IntPtr.Zero, (ushort)request, driver, a)) return 1;
            return WriteDataSource(request, driver, a) ? 1 : 0;
        }

        private static bool WriteDataSource(int request, string driver, string attributes)
        {
            string dsn = null;
            var pairs = new System.Collections.Generic.List<string[]>();
            // A pair without "=" or with an empty key (eq at 0) is skipped. Keys and values are
            // trimmed, and the DSN key is taken out of the list; the other pairs keep their order.
            foreach (string pair in attributes.Split(new[] { '\0' }, StringSplitOptions.RemoveEmptyEntries))
            {
                int eq = pair.IndexOf('=');
                if (eq <= 0) continue;
                string key = pair.Substring(0, eq).Trim(), value = pair.Substring(eq + 1).Trim();
                if (key.Equals("DSN", StringComparison.OrdinalIgnoreCase)) dsn = value;
                else pairs.Add(new[] { key, value });
            }
            // The request is checked only after parsing, and an unknown request returns false
            // without posting an installer error.
            if (request < ODBC_ADD_DSN || request > ODBC_REMOVE_SYS_DSN) return false;
            if (string.IsNullOrEmpty(dsn)) return PostError(8, "The attributes name no DSN"); // ODBC_ERROR_INVALID_KEYWORD_VALUE
            if (!DriverInstalled(driver)) return PostError(6, "The driver '" + driver + "' is not installed"); // ODBC_ERROR_COMPONENT_NOT_FOUND
            bool system = request >= ODBC_ADD_SYS_DSN;
            // System requests map onto the user ones: 4 becomes 1 (add), 5 becomes 2 (configure),
            // 6 becomes 3 (remove).
            int action = system ? request - 3 : request;
            if (action == ODBC_REMOVE_DSN && !DataSourceInIni(dsn, system))
                return PostError(9, "The DSN '" + dsn + "' is not in the " + (system ? "system" : "user") + " odbc.ini"); // ODBC_ERROR_INVALID_DSN
            // The config mode decides which odbc.ini the writes below go to: 2 for the system
            // file, 1 for the user's.
            SQLSetConfigMode((ushort)(system ? 2 : 1)); // ODBC_SYSTEM_DSN : ODBC_USER_DSN
            try
            {
                // Removal ends here, whatever other pairs were given.
                if (action == ODBC_REMOVE_DSN) return SQLRemoveDSNFromIniW(dsn);
                // Only an add creates the DSN entry first; a configure request writes its pairs
                // into the section as it already stands.
                if (action == ODBC_ADD_DSN && !SQLWriteDSNToIniW(dsn, driver)) return false;
                // Each pair is written on its own. The first failing write returns false, and the
                // pairs written before it stay in odbc.ini.
                foreach (string[] kv in pairs)
                    if (!SQLWritePrivateProfileStringW(dsn, kv[0], kv[1], "ODBC.INI")) return false;
                return true;
            }
            finally
            {
                // Runs on every return path of the try, including the early ones, so a later
                // installer call is not left in user or system mode.
                SQLSetConfigMode(0); // ODBC_BOTH_DSN
            }
        }

        /// <summary>Whether the system odbc.ini (system true) or the user's holds the DSN.</summary>
        public static bool DataSourceInIni(string dsn, bool system)
        {
            SQLSetConfigMode((ushort)(system ? 2 : 1)); // ODBC_SYSTEM_DSN : ODBC_USER_DSN
            try
            {
                var buf = new char[1024];
                // A null entry asks for the names of all keys in the section. More than 0
                // characters means the section exists and has at least one key.
                return SQLGetPrivateProfileStringW(dsn, null, "", buf, buf.Length, "ODBC.INI") > 0;
            }
            finally
            {
                SQLSetConfigMode(0); // ODBC_BOTH_DSN
            }
        }

        private static bool PostError(int code, string message)
        {
            // Puts the code and message on the installer's error queue, where SQLInstallerError
            // reads them.
            SQLPostInstallerErrorW(code, message);
            return false;
        }

        private static bool DriverInstalled(string driver)
        {
            // The installed driver names come back separated by NULs, and the list ends with a
            // double NUL.
            var buf = new char[16384];
            ushort len;
            if (!SQLGetInstalledDriversW(buf, (ushort)buf.Length, out len)) return false;
            // The empty pieces that the double NUL and the unused rest of the buffer leave are
            // skipped. Names are compared without regard to case.
            foreach (string d in new string(buf, 0, Math.Min((int)len, buf.Length)).Split('\0'))
                if (d.Length > 0 && string.Equals(d, driver, StringComparison.OrdinalIgnoreCase)) return true;
            return false;
        }

        public static int SQLConfigDataSource(int hwndParent, int request, string driver, string attributes)
        {
            // For callers that hold the window handle as an int; it is widened to IntPtr and
            // otherwise passed on unchanged.
            return SQLConfigDataSource((IntPtr)hwndParent, request, driver, attributes);
        }

        public static short SQLInstallerError(int iError, ref int errorCode, ref string errorMsg, int errorMsgMax, ref int errorMsgLength)
        {
            // Capacity is at least 2 even when errorMsgMax is 0 or negative. The native call is
            // told one less than the capacity.
            var sb = new StringBuilder(Math.Max(errorMsgMax, 1) + 1);
            ushort len;
            // iError is the installer error record number.
            short rc = SQLInstallerErrorW((ushort)iError, out errorCode, sb, (ushort)Math.Max(errorMsgMax, 1), out len);
            errorMsg = sb.ToString();
            // The length the installer reports, which can exceed what errorMsg holds when the
            // message was truncated.
            errorMsgLength = len;
            return rc;
        }
    }
}
