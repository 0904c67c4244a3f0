/*
 * Sets up a connection object's defaults, turns the driver's connection-level diagnostics into the
 * object's error state, and masks passwords in connection strings. It also lists the database's
 * table types through CatalogRows and formats Properties as readable text. GetErrorMsg writes its
 * findings into mvarSQLState, mvardiagrec, errcode and errmsg, and traces them through
 * mod_trace_db when debugging is on.
 */
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.VisualBasic;

namespace aqtdbinterface
{
    // aqtdb: start-up, error text and the database description.
    public partial class aqtdb
    {
        internal bool Registered { get { return registered; } set { registered = value; } }

        /// <summary>
        /// Replaces Properties, the query collection and the options with new objects and sets
        /// every string field to a non-null value, so nothing left from earlier use survives.
        /// </summary>
        private void init()
        {
            Properties = new aqtdb_Properties();
            mvarQueries = new Collection();
            mvarOptions = new aqtoptions();
            errmsg = "";
            mvarSQLState = "";
            mvardiagrec = "";
            mvarConnectInfo = "";
            mvardb_type = "";
            connection_id = "";
            format_binstart = "0x";
            format_binend = "";
            format_dateformat = "yyyy-MM-dd";
            format_timeformat = "HH:mm:ss";
            format_tsdelim = " ";
        }

        /// <summary>
        /// Reads the driver's diagnostics for the connection into errmsg, sqlstate and DiagRec, and
        /// returns the message ("" when the driver has none).
        /// </summary>
        internal string GetErrorMsg(ref string place)
        {
            string state;
            int native;
            string msg = ODBC.GetDiagnostics(ODBC.SQL_HANDLE_DBC, DBHandle, out state, out native);
            mvarSQLState = state;
            // With state "HY000", native 0 and message "text", DiagRec becomes "[HY000] (0) text".
            // An empty message leaves DiagRec empty rather than holding a bare "[] (0) " prefix.
            mvardiagrec = msg == "" ? "" : "[" + state + "] (" + native + ") " + msg;
            errcode = native;
            errmsg = msg;
            // place names the caller in the trace line; the six empty strings fill the trace's
            // remaining parts.
            if (dbug)
            {
                string blank = "";
                mod_trace_db(ref place, ref mvardiagrec, ref blank, ref blank, ref blank, ref blank, ref blank, ref blank);
            }
            return msg;
        }

        /// <summary>The connection string with the value of every PWD or Password pair replaced by "*".</summary>
        internal string remove_pwd(ref string connect, ref string delim)
        {
            // Without a delimiter, ";" is used. Escaping makes any delimiter character literal
            // inside the pattern.
            string d = Regex.Escape(string.IsNullOrEmpty(delim) ? ";" : delim);
            // A braced value is taken whole, even if it contains the delimiter. Otherwise the
            // value runs to the next delimiter. For example, "DSN=x;pwd={a;b};UID=u" becomes
            // "DSN=x;pwd=*;UID=u". $1 keeps the key, its "=" and any spaces before it.
            return Regex.Replace(connect ?? "", @"((^|" + d + @")\s*(PWD|Password)\s*=)(\{[^}]*\}|[^" + d + @"]*)", "$1*", RegexOptions.IgnoreCase);
        }

        /// <summary>The table types the database offers (TABLE, VIEW, ...), from SQLTables with the "%" type.</summary>
        public Collection GetTableTypes(ref string errmsg)
        {
            var types = new Collection();
            errmsg = "";
            // Empty catalog, schema and table arguments with the "%" type ask ODBC for the list of
            // table types rather than for tables.
            foreach (string[] row in CatalogRows((s) => ODBC.SQLTables(s, "", 0, "", 0, "", 0, "%", ODBC.SQL_NTS), ref errmsg))
                if (!string.IsNullOrEmpty(row[3]) && !types.Contains(row[3])) types.Add(row[3], row[3]);
            return types;
        }

        /// <summary>What the driver reported on Connect, one "name: value" line each.</summary>
        public string DisplayDBInfo()
        {
            var p = Properties;
            var sb = new StringBuilder();
            sb.Append("Data source: ").Append(p.Datasource).Append("\r\n");
            sb.Append("Database: ").Append(p.Name).Append(' ').Append(p.Version).Append("\r\n");
            sb.Append("Server: ").Append(p.Sqlserver_dbname).Append("\r\n");
            sb.Append("User: ").Append(p.User).Append("\r\n");
            sb.Append("Driver: ").Append(p.Driver_name).Append(' ').Append(p.Driver_version).Append("\r\n");
            sb.Append("ODBC version: ").Append(p.Odbc_version).Append("\r\n");
            sb.Append("Owner term: ").Append(p.Owner).Append("\r\n");
            sb.Append("Identifier quote: ").Append(p.Char_left).Append("\r\n");
            sb.Append("Identifier case: ").Append(p.Namecase).Append("\r\n");
            // Both transaction values are printed as raw numbers, not as names.
            sb.Append("Transactions: ").Append(p.Txn_capable).Append(", isolation levels ").Append(p.Txn_option).Append("\r\n");
            sb.Append("Asynchronous statements: ").Append(p.Supports_async ? "yes" : "no").Append("\r\n");
            return sb.ToString();
        }
    }
}
