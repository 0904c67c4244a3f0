using System;
using System.IO;
using Microsoft.VisualBasic;

namespace aqtdbinterface
{
    /// <summary>
    /// The ODBC environment: one per program. It owns the environment handle, makes the connections
    /// (aqtdb), lists data sources and drivers, and writes the trace when debugging is on.
    /// </summary>
    public class aqtdbenv : MarshalByRefObject
    {
        private IntPtr envHandle;
        private bool dbug;
        private string dbugfile = "";
        private bool batchmode;
        private bool licensed;
        private readonly System.Collections.Generic.List<aqtdb> connections = new System.Collections.Generic.List<aqtdb>();
        private string errmsg = "";

        public aqtdbenv()
        {
            short rc = ODBC.SQLAllocHandle(ODBC.SQL_HANDLE_ENV, IntPtr.Zero, out envHandle);
            if (!ODBC.Succeeded(rc))
            {
                errmsg = "Unable to allocate an ODBC environment handle (rc=" + rc + ")";
                envHandle = IntPtr.Zero;
                return;
            }
            ODBC.SQLSetEnvAttr(envHandle, ODBC.SQL_ATTR_ODBC_VERSION, (IntPtr)ODBC.SQL_OV_ODBC3, 0);
        }

        /// <summary>Disconnects every connection made here and frees the environment (at the end of the program).</summary>
        public void CloseHandle()
        {
            if (envHandle == IntPtr.Zero) return;
            foreach (aqtdb db in connections)
                if (db.Connected) db.Disconnect();
            connections.Clear();
            ODBC.SQLFreeHandle(ODBC.SQL_HANDLE_ENV, envHandle);
            envHandle = IntPtr.Zero;
        }

        /// <summary>The open query with this key (aqtquery.GetKey), or Nothing.</summary>
        public aqtquery GetQuery(string key)
        {
            string k = key ?? "";
            int colon = k.IndexOf(':');
            if (colon < 0) return null;
            string conn = k.Substring(0, colon), q = k.Substring(colon + 1);
            foreach (aqtdb db in connections)
                if (db.connection_id == conn && db.Queries.Contains(q))
                    return (aqtquery)db.Queries[q];
            return null;
        }

        internal IntPtr Handle { get { return envHandle; } }
        internal bool BatchMode { get { return batchmode; } }

        /// <summary>The program names itself with its key; connections made afterwards count as registered.</summary>
        public void SetLicense(string name, int key)
        {
            licensed = !string.IsNullOrEmpty(name) && key != 0;
        }

        /// <summary>From now on messages are traced, never shown in a window (for runs without a user).</summary>
        public void SetBatchMode()
        {
            batchmode = true;
        }

        public void SetDebug(bool debugMode, string debugFile = "")
        {
            dbug = debugMode;
            dbugfile = debugFile ?? "";
        }

        public string GetVersion()
        {
            return "aqtdbinterface " + typeof(aqtdbenv).Assembly.GetName().Version;
        }

        /// <summary>The last environment-level error (from making the environment or a connection handle).</summary>
        public string GetError()
        {
            string state;
            int native;
            string diag = ODBC.GetDiagnostics(ODBC.SQL_HANDLE_ENV, envHandle, out state, out native);
            if (diag != "") errmsg = diag;
            return errmsg;
        }

        /// <summary>A new connection object with its own connection handle; call Connect on it.</summary>
        public aqtdb CreateConnection()
        {
            var db = new aqtdb();
            connections.Add(db);
            db.dbenv = this;
            db.EnvHandle = envHandle;
            db.Options = new aqtoptions();
            db.batchmode = batchmode;
            db.connection_id = connections.Count.ToString();
            db.Registered = licensed;
            bool d = dbug;
            db.SetDebug(ref d);
            db.AllocHandle();
            return db;
        }

        /// <summary>Every data source the driver manager knows (user and system DSNs), as aqtdb_DataSource.</summary>
        public Collection GetDataSources()
        {
            var coll = new Collection();
            foreach (string[] ds in ODBC.ListDataSources(envHandle))
                coll.Add(new aqtdb_DataSource { DataSourceName = ds[0], DataSourceDesc = ds[1] });
            return coll;
        }

        /// <summary>Every installed driver, as aqtdb_Driver.</summary>
        public Collection GetDrivers()
        {
            var coll = new Collection();
            foreach (string[] d in ODBC.ListDrivers(envHandle))
                coll.Add(new aqtdb_Driver { DriverName = d[0], DriverDesc = d[1].TrimEnd('\0') });
            return coll;
        }

        /// <summary>A message for the user: a window, or only the trace in batch mode.</summary>
        internal void do_msg(ref string msg)
        {
            string title = "Message";
            string blank = "";
            if (dbug) mod_trace_env(ref title, ref msg, ref blank, ref blank, ref blank, ref blank, ref blank, ref blank, ref blank);
            if (!batchmode && Environment.UserInteractive)
                System.Windows.Forms.MessageBox.Show(msg, "AQT");
        }

        /// <summary>Appends one trace line (the parts joined by " | ") to the debug file, when debugging is on.</summary>
        internal void mod_trace_env(ref string p, ref string p1, ref string p2, ref string p3, ref string p4, ref string p5, ref string p6, ref string p7, ref string p8)
        {
            if (!dbug || dbugfile == "") return;
            try
            {
                string line = DateTime.Now.ToString("HH:mm:ss.fff") + " " + string.Join(" | ", new[] { p, p1, p2, p3, p4, p5, p6, p7, p8 }).TrimEnd(' ', '|');
                File.AppendAllText(dbugfile, line + Environment.NewLine);
            }
            catch (IOException)
            {
                // A trace that cannot be written must not stop the query.
            }
        }
    }
}
