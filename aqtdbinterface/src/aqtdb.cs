/*
 * Manages one ODBC database connection and the queries run on it. A connection handle is allocated
 * from the environment handle held in EnvHandle, then opened with SQLDriverConnect, and GetDBInfo
 * reads the driver's capabilities into Properties. Those Properties are later used by
 * SetIsolationMode and by the trace prefix. Autocommit, commit, rollback and isolation level are
 * set through connection attributes, and CreateQuery hands out aqtquery objects that are
 * registered in Queries under a numeric key. GetData, GetDataOneCol and Execute wrap the whole
 * create, prepare, execute, bind, fetch and close sequence. Errors end up in errmsg, read through
 * GetError, and are passed to dbenv through do_msg; debug traces also go through dbenv.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.InteropServices;

namespace aqtdbinterface
{

    [System.Runtime.InteropServices.ProgId("aqtdb_NET.aqtdb")]
    public partial class aqtdb : MarshalByRefObject
    {
        /// <summary>
        /// ODBC connection handle. Zero means there is none: most methods test it and return 0
        /// early. FreeDBHandle, a failed Connect and a failed AllocDBHandle set it back to zero.
        /// </summary>
        private IntPtr DBHandle;
        /// <summary>
        /// When true, methods write trace lines through mod_trace_db. SetDebug sets it, and
        /// CreateQuery copies it into each new query.
        /// </summary>
        private bool dbug;
        /// <summary>
        /// Last error text, returned by GetError. Disconnect, Connect and CreateQuery clear it at
        /// the start, and err_msg_simple overwrites it.
        /// </summary>
        private string errmsg;
        /// <summary>
        /// Holds the last error code for this connection.
        /// </summary>
        private int errcode;
        /// <summary>
        /// Set by SetTransMode only after the driver accepts the autocommit change; InTransaction
        /// reports it.
        /// </summary>
        private bool intrans;
        private bool dodiag;
        private bool registered;
        /// <summary>
        /// Set only after a successful Connect, together with PromptTypeSaved, so ReConnect and
        /// ReConnect2 replay the last string that worked.
        /// </summary>
        private string ConnectStringSaved;
        private int PromptTypeSaved;
        /// <summary>
        /// Zero, compared against handles cast to IntPtr. Connect also uses it as the parent window
        /// when no form is given.
        /// </summary>
        private const int NULLPTR = 0;
        private string mvarSQLState;
        private string mvarConnectInfo;
        private string mvardb_type;
        private string mvardiagrec;
        private bool mvarsupports_syntaxchk;
        private string mvardbname;
        private int mvarNumUpdates;
        private int mvarNumRowsUpdated;
        private aqtoptions mvarOptions;
        private bool mvardb2type;
        /// <summary>
        /// Holds the enum value last accepted by SetIsolationMode, not the ODBC constant. It stays
        /// 0 (Committed_Read) until a change succeeds.
        /// </summary>
        private short isolation_level;
        private bool mvarConnected;
        /// <summary>
        /// aqtquery objects keyed by the string form of queryno. CreateQuery scans it for running
        /// queries before adding a new one.
        /// </summary>
        private Collection mvarQueries;
        private string mvarformat_binstart;
        private string mvarformat_binend;
        private string mvarformat_dateformat;
        private string mvarformat_timeformat;
        private string mvarformat_tsdelim;
        private IntPtr mvarEnvHandle;
        private string mvarObjectKey;
        private bool mvarbatchmode;
        private aqtdbenv mvardbenv;
        /// <summary>
        /// Goes into the "db=&lt;connection_id&gt;=&lt;Datasource&gt;" prefix of every trace line
        /// from mod_trace_db.
        /// </summary>
        internal string connection_id;
        public aqtdb_Properties Properties;
        /// <summary>
        /// Incremented on each CreateQuery call before the statement handle is allocated, so a
        /// failed allocation still uses up a number. Keys therefore never repeat within one
        /// instance.
        /// </summary>
        private int queryno;

        // Transaction Levels
        public enum TransactionIsolation : short
        {
            /// <summary>
            /// ReadCommitted and ReadUncommitted are aliases with the same values, so the switch in
            /// SetIsolationMode handles both spellings with two cases.
            /// </summary>
            Committed_Read = 0,
            Uncommitted_Read = 1,
            ReadCommitted = Committed_Read,
            ReadUncommitted = Uncommitted_Read
        }

        // Object Model first:
        internal aqtdbenv dbenv { get { return mvardbenv; } set { mvardbenv = value; } }
        internal bool batchmode { get { return mvarbatchmode; } set { mvarbatchmode = value; } }
        internal string ObjectKey { get { return mvarObjectKey; } set { mvarObjectKey = value; } }
        internal IntPtr EnvHandle { get { return mvarEnvHandle; } set { mvarEnvHandle = value; } }
        public string format_tsdelim { get { return mvarformat_tsdelim; } set { mvarformat_tsdelim = value; } }
        public string format_timeformat { get { return mvarformat_timeformat; } set { mvarformat_timeformat = value; } }
        public string format_dateformat { get { return mvarformat_dateformat; } set { mvarformat_dateformat = value; } }
        public string format_binend { get { return mvarformat_binend; } set { mvarformat_binend = value; } }
        public string format_binstart { get { return mvarformat_binstart; } set { mvarformat_binstart = value; } }
        public Collection Queries { get { return mvarQueries; } }
        public bool Connected { get { return mvarConnected; } }
        internal bool db2type { get { return mvardb2type; } set { mvardb2type = value; } }
        public aqtoptions Options { get { return mvarOptions; } set { mvarOptions = value; } }
        public int NumRowsUpdated { get { return mvarNumRowsUpdated; } set { mvarNumRowsUpdated = value; } }
        public int NumUpdates { get { return mvarNumUpdates; } set { mvarNumUpdates = value; } }
        public string dbname { get { return mvardbname; } set { mvardbname = value; } }
        public bool supports_syntaxchk { get { return mvarsupports_syntaxchk; } set { mvarsupports_syntaxchk = value; } }
        public string DiagRec { get { return mvardiagrec; } }

        /// <summary>
        /// Setting the type code also derives db2type. "D", "3" and "4" give true; anything else,
        /// including null, gives false. C# string == is case-sensitive, so "d" gives false.
        /// </summary>
        public string db_type
        {
            get { return mvardb_type; }
            set
            {
                mvardb_type = value;
                if (mvardb_type == "D" || mvardb_type == "3" || mvardb_type == "4")
                    db2type = true;
                else
                    db2type = false;
            }
        }

        public string ConnectInfo { get { return mvarConnectInfo; } }
        public string sqlstate { get { return mvarSQLState; } }

        /// <summary>
        /// Calls AllocDBHandle and throws away both its message and any exception. A caller learns
        /// the outcome only by checking GetHandle for zero.
        /// </summary>
        internal void AllocHandle()
        {

            try
            {
                string emsg = "";
                AllocDBHandle(ref emsg);
            }
            catch (Exception e)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Allocates DBHandle under the environment handle and returns the reason for any failure
        /// in emsg, which stays empty on success. EnvHandle must be set first.
        /// </summary>
        private void AllocDBHandle(ref string emsg)
        {
            emsg = "";

            try
            {
                // With no environment handle nothing is allocated, and DBHandle keeps whatever
                // value it had.
                if (mvarEnvHandle == (IntPtr)NULLPTR)
                {
                    emsg = "No environment handle";
                    return;
                }

                // The driver writes the new handle into DBHandle through the ref argument. Both
                // SQL_SUCCESS and SQL_SUCCESS_WITH_INFO count as success.
                short rc = (short)ODBC.SQLAllocConnect(mvarEnvHandle, ref DBHandle);
                if (rc != ODBC.SQL_SUCCESS & rc != ODBC.SQL_SUCCESS_WITH_INFO)
                {
                    string err;
                    string place = "AllocConnectHandle";
                    err = GetErrorMsg(ref place);
                    // If GetErrorMsg produced no text, the environment is asked for its error
                    // instead; its result is not used here, and emsg stays empty.
                    if ((Operators.CompareString(err, "", false) == 0))
                        dbenv.GetError();

                    emsg = err;
                    place = "Unable to allocate a database handle: \r\n" + err;
                    do_msg(ref place);
                    // Zeroing the handle makes callers such as Connect see that allocation failed
                    // and report "Unable to allocate database handle".
                    DBHandle = (IntPtr)NULLPTR;
                }
            }
            catch (Exception e)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                emsg = "SQLAllocConnect error " + e.Message;
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
        }

        // for writing end to end trace
        public string err_msg_simple(ref string place, ref string errdesc, [Optional][DefaultParameterValue("")] ref string errdata)
        {
            string err_msg_simple = errdesc;
            errmsg = Conversions.ToString(Operators.ConcatenateObject("Processing error at " + place + "\r\n" + errdesc, Interaction.IIf((Strings.Len(errdata) > 0), "\r\n" + errdata, "")));
            if ((dbug))
            {
                string title = "Processing error";
                string blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                mod_trace_db(ref title, ref place, ref errdesc, ref errdata, ref blank4, ref blank5, ref blank6, ref blank7);
            }
            do_msg(ref errmsg); // Report it
            return err_msg_simple;

        }

        /// <summary>
        /// Reads one string item through SQLGetInfo into a buffer of buffersize spaces and keeps
        /// only the first returned_length characters. The return code is not checked: the reported
        /// length alone decides the result. It returns "" when there is no handle, when the length
        /// is zero or less, and on exception.
        /// </summary>
        private string GetDBInfo_String(ref int dbparm, int buffersize = 255)
        {
            int returned_length = default;
            string GetDBInfo_String;
            try
            {
                if (DBHandle == (IntPtr)NULLPTR)
                {
                    GetDBInfo_String = "";
                    return GetDBInfo_String;
                }

                string infobuff;
                int rc;
                // The string is pre-filled so it has buffersize characters for the driver to write
                // into; the same size is passed as the buffer length.
                infobuff = Strings.Space(buffersize);
                rc = ODBC.SQLGetInfo(DBHandle, dbparm, ref infobuff, buffersize, ref returned_length);
                if (returned_length > 0)
                {
                    // Example: a reply of "Oracle" reports 6, so 6 characters are kept and the
                    // remaining 249 padding spaces are dropped.
                    GetDBInfo_String = Strings.Left(infobuff, returned_length);
                }
                else
                {
                    GetDBInfo_String = "";
                }
            }
            catch (Exception e)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                string place = "GetDBInfoS";
                string errdesc = e.Message;
                // errdata records the item number and the length reached, e.g. "17 0", so the
                // trace shows which item failed.
                string err_data = dbparm.ToString() + " " + returned_length.ToString();
                err_msg_simple(ref place, ref errdesc, ref err_data);
                GetDBInfo_String = "";
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }

            return GetDBInfo_String;
        }

        /// <summary>
        /// Same pattern as GetDBInfo_String for numeric items. Because it returns 0 for no handle,
        /// for no returned length and for exceptions, a genuine value of 0 looks the same as "not
        /// available".
        /// </summary>
        private int GetDBInfo_Long(ref int dbparm)
        {
            int returned_length = default;
            int GetDBInfo_Long;
            try
            {

                if (DBHandle == (IntPtr)NULLPTR)
                {
                    GetDBInfo_Long = 0;
                    return GetDBInfo_Long;
                }

                int rc;
                int infobuff = 0;
                rc = ODBC.SQLGetInfoL(DBHandle, dbparm, ref infobuff, Strings.Len(infobuff), ref returned_length);
                if (returned_length > 0)
                {
                    GetDBInfo_Long = infobuff;
                }
                else
                {
                    GetDBInfo_Long = 0;
                }
            }
            catch (Exception e)
            {

                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                string place = "GetDBInfoL";
                string errdesc = e.Message;
                string err_data = dbparm.ToString() + " " + returned_length.ToString();
                err_msg_simple(ref place, ref errdesc, ref err_data);
                GetDBInfo_Long = 0;
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            return GetDBInfo_Long;
        }

        public IntPtr GetHandle()
        {
            return DBHandle;
        }

        /// <summary>
        /// supported starts at 0, and the return code is ignored. If the driver writes nothing, the
        /// function is reported as unsupported.
        /// </summary>
        public bool IsFunctionSupported(short Func)
        {
            short rc, supported = default;
            rc = ODBC.SQLGetFunctions(DBHandle, Func, ref supported);

            return supported == ODBC.SQL_TRUE;
        }

        internal void unused_Create_Dir_If_Doesnt_Exist(ref string fdir)
        {
        }

        /// <summary>
        /// Returns System.IO.Directory.Exists for the name; the ref argument is never changed.
        /// </summary>
        internal bool direxists(ref string dname)
        {
            return System.IO.Directory.Exists(dname);
        }

        /// <summary>
        /// Frees and reallocates the connection handle, then replays the saved connect string and
        /// prompt type. The form is passed to Connect as the parent window for driver dialogs. A
        /// non-empty Login_Database replaces the Database parameter: with a saved
        /// "DSN=x;Database=a;" and "b", RemoveParm's result gets "Database=b;" appended.
        /// </summary>
        public short ReConnect(System.Windows.Forms.Form CallingForm, string Login_Database)
        {
            // used after database is restored, to speed up a reconnect
            string emsg = "";
            FreeDBHandle();
            // emsg is not checked. If allocation fails, Connect tries to allocate again and
            // reports the failure itself.
            AllocDBHandle(ref emsg);
            string cstring = ConnectStringSaved;

            // For those in the know.... you can switch to a different database this way
            if ((Operators.CompareString(Login_Database, "", false) != 0))
                cstring = CommonRoutines.RemoveParm(cstring, "Database") + "Database=" + Login_Database + ";";
            return (short)Connect(ref cstring, ref PromptTypeSaved, CallingForm);
        }

        /// <summary>
        /// Same as ReConnect without a form, so Connect uses a null parent window.
        /// </summary>
        public short ReConnect2(string Login_Database)
        {
            // used after database is restored, to speed up a reconnect
            string emsg = "";
            FreeDBHandle();
            AllocDBHandle(ref emsg);
            string cstring = ConnectStringSaved;

            // For those in the know.... you can switch to a different database this way
            if ((Operators.CompareString(Login_Database, "", false) != 0))
                cstring = CommonRoutines.RemoveParm(cstring, "Database") + "Database=" + Login_Database + ";";
            return (short)Connect(ref cstring, ref PromptTypeSaved);
        }

        public void SetDebug(ref bool DebugMode)
        {
            dbug = DebugMode;
        }

        /// <summary>
        /// Returns 0 when there is no handle or the enum value matches neither case. Otherwise it
        /// returns the driver's return code when the level is supported, and 8 when
        /// Properties.Txn_option lacks the level or an exception occurs. Txn_option is filled by
        /// GetDBInfo, so this only reflects the driver after a successful Connect.
        /// </summary>
        public short SetIsolationMode(ref TransactionIsolation IsolationLevel)
        {
            short SetIsolationMode = default;
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            try
            {
                string place = "SetIsolationMode";
                SetIsolationMode = 0;
                if ((dbug))
                {
                    // The numeric enum value is traced, e.g. "1" for Uncommitted_Read.
                    string levelText = Conversions.ToString((short)IsolationLevel);
                    string blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                    mod_trace_db(ref place, ref levelText, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
                }

                if (DBHandle == (IntPtr)NULLPTR)
                {
                    SetIsolationMode = 0;
                    return SetIsolationMode;
                }

                int level;
                switch (IsolationLevel)
                {
                    case TransactionIsolation.Committed_Read:
                        {
                            level = ODBC.SQL_TXN_READ_COMMITTED;
                            break;
                        }
                    case TransactionIsolation.Uncommitted_Read:
                        {
                            level = ODBC.SQL_TXN_READ_UNCOMMITTED;
                            break;
                        }
                    // A short cast to the enum with any other value, such as 5, lands here and
                    // returns 0 without touching the connection.
                    default:
                        {
                            return SetIsolationMode;
                        }
                }
                // Txn_option is a bitmask of the levels the driver supports. Example: a mask that
                // has only the read-committed bit makes a request for Uncommitted_Read return 8
                // with the message below.
                if ((Properties.Txn_option & level) != 0)
                {
                    int rc;
                    rc = ODBC.SQLSetConnectAttrL(DBHandle, ODBC.SQL_TXN_ISOLATION, level, CommonRoutines.INTLEN);
                    if (rc != ODBC.SQL_SUCCESS & rc != ODBC.SQL_SUCCESS_WITH_INFO)
                        GetErrorMsg(ref place);
                    else
                        isolation_level = (short)IsolationLevel;
                    SetIsolationMode = (short)rc;
                }
                else
                {
                    errmsg = "Database does not support this Isolation Level";
                    SetIsolationMode = 8;
                }
                return SetIsolationMode;
            }
            catch (Exception e)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                string place = "SetIsolationMode";
                // The error number, not the description, is passed as the text of the report.
                string errdesc = Conversions.ToString(Information.Err().Number);
                string errdata = "";
                err_msg_simple(ref place, ref errdesc, ref errdata);
                SetIsolationMode = 8;                // Error!!
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            return SetIsolationMode;
        }

        public string GetError()
        {
            return errmsg;
        }

        public bool InTransaction()
        {
            return intrans;
        }

        /// <summary>
        /// SQLTransact with a zero environment handle acts on this one connection. Returns 0 when
        /// there is no handle, the driver's return code otherwise, and -2 on exception. The update
        /// counters are cleared only when the rollback succeeds.
        /// </summary>
        public int Rollback()
        {
            int Rollback;

            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();

            try
            {
                string place = "Rollback";
                if ((dbug))
                {
                    string blank1 = "", blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                    mod_trace_db(ref place, ref blank1, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
                }

                if (DBHandle == (IntPtr)NULLPTR)
                {
                    Rollback = 0;
                    return Rollback;
                }

                short rc;
                rc = ODBC.SQLTransact((IntPtr)NULLPTR, DBHandle, ODBC.SQL_ROLLBACK);
                if (rc != ODBC.SQL_SUCCESS & rc != ODBC.SQL_SUCCESS_WITH_INFO)
                    GetErrorMsg(ref place);
                else
                {
                    // Reset our own counters
                    NumUpdates = 0;
                    NumRowsUpdated = 0;
                }

                // The return code is returned directly from inside the try; the Rollback variable
                // is used only on the exception path.
                return rc;
            }
            catch (Exception e)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                string place = "Rollback";
                string errdesc = Conversions.ToString(Information.Err().Number);
                string errdata = "";
                err_msg_simple(ref place, ref errdesc, ref errdata);
                Rollback = -2;                // Error!!
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            return Rollback;
        }

        /// <summary>
        /// Same as Rollback but with SQL_COMMIT, returning 0 with no handle, the driver's return
        /// code otherwise, and -2 on exception. On success the counters restart at zero for the
        /// next unit of work.
        /// </summary>
        public int Commit()
        {
            int Commit;

            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();

            try
            {
                string place = "Commit";
                if ((dbug))
                {
                    string blank1 = "", blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                    mod_trace_db(ref place, ref blank1, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
                }

                if (DBHandle == (IntPtr)NULLPTR)
                {
                    Commit = 0;
                    return Commit;
                }

                short rc;
                rc = ODBC.SQLTransact((IntPtr)NULLPTR, DBHandle, ODBC.SQL_COMMIT);
                if (rc != ODBC.SQL_SUCCESS & rc != ODBC.SQL_SUCCESS_WITH_INFO)
                    GetErrorMsg(ref place);
                else
                {
                    // Reset our own counters
                    NumUpdates = 0;
                    NumRowsUpdated = 0;
                }

                Commit = rc;
            }
            catch (Exception e)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                string place = "Commit";
                string errdesc = Conversions.ToString(Information.Err().Number);
                string errdata = "";
                err_msg_simple(ref place, ref errdesc, ref errdata);
                Commit = -2;                // Error!!
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            return Commit;

        }

        /// <summary>
        /// seton true turns autocommit off, so changes wait for Commit or Rollback; false turns
        /// autocommit back on. Returns 0 with no handle, the driver's return code otherwise, and 8
        /// on exception.
        /// </summary>
        public short SetTransMode(ref bool seton)
        {
            short SetTransMode;
            short rc;
            string place = "SetTransMode";
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            try
            {
                if ((dbug))
                {
                    string setonText = Conversions.ToString(seton);
                    string blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                    mod_trace_db(ref place, ref setonText, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
                }

                if (DBHandle == (IntPtr)NULLPTR)
                {
                    SetTransMode = 0;
                    return SetTransMode;
                }

                if (seton == true)
                    rc = ODBC.SQLSetConnectAttrL(DBHandle, ODBC.SQL_AUTOCOMMIT, ODBC.SQL_AUTOCOMMIT_OFF, CommonRoutines.INTLEN);
                else
                    rc = ODBC.SQLSetConnectAttrL(DBHandle, ODBC.SQL_AUTOCOMMIT, ODBC.SQL_AUTOCOMMIT_ON, CommonRoutines.INTLEN);
                if (rc != ODBC.SQL_SUCCESS & rc != ODBC.SQL_SUCCESS_WITH_INFO)
                    GetErrorMsg(ref place);
                else
                {
                    // intrans follows the request only once the driver has accepted it. The
                    // counters are cleared only when a transaction starts, not when it ends.
                    intrans = seton;
                    if (seton == true)
                    {
                        // init our own update counters at start of each transaction
                        NumUpdates = 0;
                        NumRowsUpdated = 0;
                    }
                }
                SetTransMode = rc;
            }
            catch (Exception e)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                place = "SetTransMode";
                string errdesc = Conversions.ToString(Information.Err().Number);
                string errdata = "";
                err_msg_simple(ref place, ref errdesc, ref errdata);
                SetTransMode = 8;                // Error!!
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            return SetTransMode;
        }

        /// <summary>
        /// Does nothing unless both the Connected flag and a handle exist, returning 0 with errmsg
        /// cleared. On success it frees the handle. On a driver error the handle is kept and
        /// Connected stays true. Returns the driver's return code, or -2 on exception.
        /// </summary>
        public int Disconnect()
        {
            int Disconnect = default;
            short rc;
            short ErrLine = 0;

            string place;
            place = "Disconnect";
            try
            {
                errmsg = "";
                // If we were not connected..then there is nothing to disconnect
                if (mvarConnected & DBHandle != (IntPtr)NULLPTR)
                {
                    // ErrLine marks how far the method got. On exception it is passed as errdata,
                    // so the report shows the step reached, e.g. "3" if the exception came after
                    // SQLDisconnect.
                    ErrLine = 1;
                    rc = ODBC.SQLDisconnect(DBHandle);
                    ErrLine = 3;
                    if (rc != ODBC.SQL_SUCCESS & rc != ODBC.SQL_SUCCESS_WITH_INFO)
                        GetErrorMsg(ref place);
                    else
                    {
                        mvarConnected = false;
                        ErrLine = 4; FreeDBHandle();
                    }
                    ErrLine = 5;
                    Disconnect = rc;
                    if ((dbug))
                    {
                        string rcText = "rc=" + Conversions.ToString(rc);
                        string blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                        mod_trace_db(ref place, ref rcText, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
                    }
                }
            }
            catch (Exception e)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                string errdesc = Information.Err().Description;
                string errdata = Conversions.ToString((int)ErrLine);

                err_msg_simple(ref place, ref errdesc, ref errdata);
                // errdata comes back through the ref argument and is converted back to a number.
                ErrLine = Conversions.ToShort(errdata);
                Information.Err().Description = errdesc;
                Disconnect = -2;                 // Error!!
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            return Disconnect;

        }

        /// <summary>
        /// Puts the "db=&lt;connection_id&gt;=&lt;Datasource&gt;" prefix in front of the caller's
        /// fields and forwards everything to dbenv. Datasource is read in GetDBInfo, so traces
        /// written before a connection show whatever Properties held then.
        /// </summary>
        internal void mod_trace_db(ref string p, [Optional][DefaultParameterValue("")] ref string p1, [Optional][DefaultParameterValue("")] ref string p2, [Optional][DefaultParameterValue("")] ref string p3, [Optional][DefaultParameterValue("")] ref string p4, [Optional][DefaultParameterValue("")] ref string p5, [Optional][DefaultParameterValue("")] ref string p6, [Optional][DefaultParameterValue("")] ref string p7)
        {
            string pp = "db=" + connection_id + "=" + Properties.Datasource;
            dbenv.mod_trace_env(ref pp, ref p, ref p1, ref p2, ref p3, ref p4, ref p5, ref p6, ref p7);
        }

        /// <summary>
        /// Connects with no parent form, so the driver gets a zero window handle.
        /// </summary>
        public int Connect(ref string ConnectString, ref int PromptType)
        {
            return Connect(ref ConnectString, ref PromptType, null);
        }

        /// <summary>
        /// Returns -1 when no handle can be allocated, -2 on exception, and otherwise the
        /// SQLDriverConnect return code. On failure the handle is freed. On success the driver
        /// properties are loaded and the string, prompt type and completed connect text are saved.
        /// </summary>
        public int Connect(ref string ConnectString, ref int PromptType, System.Windows.Forms.Form calling_form)
        {

            short out_len = default;
            int Connect;
            short rc;
            string out_string;
            int parentwnd;
            string emsg = "";

            string place;
            place = "Connect";
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            try
            {
                if ((dbug))
                {
                    string title = "aqtdb info";
                    string version = dbenv.GetVersion();
                    string blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                    mod_trace_db(ref title, ref version, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
                    string delim = ";";
                    // The trace receives the result of remove_pwd with a ";" delimiter, never
                    // ConnectString itself.
                    string safe_connect = remove_pwd(ref ConnectString, ref delim);
                    blank2 = blank3 = blank4 = blank5 = blank6 = blank7 = "";
                    mod_trace_db(ref place, ref safe_connect, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);

                }

                // The handle is allocated here only if none exists. The second test catches an
                // AllocDBHandle failure, which leaves DBHandle zero.
                if (DBHandle == (IntPtr)NULLPTR)
                    AllocDBHandle(ref emsg);
                if (DBHandle == (IntPtr)NULLPTR)
                {
                    errmsg = "Unable to allocate database handle. " + emsg;
                    mvarConnected = false;
                    return -1;
                }

                // The form's window handle becomes the parent for any driver dialog; with no form
                // it is zero.
                parentwnd = calling_form == null ? NULLPTR : (int)calling_form.Handle;
                // 500 characters, matching the 500 passed as the buffer length; out_len receives
                // the length of the completed connection string.
                out_string = new string('\0', 500);
                errmsg = "";
                // PromptType is passed as the driver-completion mode of SQLDriverConnect, which
                // controls whether the driver may show a dialog.
                rc = (short)ODBC.SQLDriverConnect(DBHandle, parentwnd, ref ConnectString, (short)Strings.Len(ConnectString), ref out_string, 500, ref out_len, (short)PromptType);
                if ((dbug))
                {
                    string rcText = "rc=" + rc.ToString();
                    string blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                    mod_trace_db(ref place, ref rcText, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
                }

                Connect = rc;

                if (rc != ODBC.SQL_SUCCESS & rc != ODBC.SQL_SUCCESS_WITH_INFO)
                {
                    GetErrorMsg(ref place);   // Always report
                                              // Close DB Object
                    rc = ODBC.SQLFreeHandle(ODBC.SQL_HANDLE_DBC, DBHandle);
                    DBHandle = (IntPtr)NULLPTR;
                    mvarConnected = false;
                    return Connect;
                }

                // With warnings the connection still goes ahead, but the diagnostic text is
                // collected first.
                if (rc == ODBC.SQL_SUCCESS_WITH_INFO) GetErrorMsg(ref place);


                // Load ODBC related properties
                GetDBInfo();
                mvarConnected = true;
                // Saved only after success, so a failed attempt never replaces the string that
                // ReConnect replays.
                ConnectStringSaved = ConnectString;
                PromptTypeSaved = PromptType;

                // Example: out_len 42 keeps the first 42 characters of the 500-character buffer as
                // ConnectInfo.
                if (out_len > 0)
                    mvarConnectInfo = Strings.Left(out_string, out_len);
                else
                    mvarConnectInfo = "";

                if ((dbug))
                {
                    string title = "DBInfo";
                    string info = DisplayDBInfo();
                    string blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                    mod_trace_db(ref title, ref info, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
                }

                if ((dbug))
                {
                    string tabtype = "";
                    Collection csln;
                    // In debug mode the table types are listed as "a,b," with a trailing comma.
                    // GetTableTypes may write into errmsg here.
                    csln = GetTableTypes(ref errmsg);
                    foreach (object tt in csln)
                        tabtype = tabtype + Conversions.ToString(tt) + ",";
                    string title = "TableTypes";
                    string blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                    mod_trace_db(ref title, ref tabtype, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
                }
            }
            catch (Exception e)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                place = "Connect";
                string errdesc = Information.Err().Description;
                string errdata = "";
                err_msg_simple(ref place, ref errdesc, ref errdata);
                Information.Err().Description = errdesc;
                Connect = -2;         // Error!!
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            return Connect;
        }

        /// <summary>
        /// Frees the connection handle and then zeroes DBHandle and the Connected flag. Those two
        /// assignments follow the try/catch, so they also run after an exception. Disconnect calls
        /// this after SQLDisconnect, and ReConnect calls it before reallocating.
        /// </summary>
        public void FreeDBHandle()
        {
            try
            {
                short rc;
                rc = ODBC.SQLFreeHandle(ODBC.SQL_HANDLE_DBC, DBHandle);
            }
            catch (Exception e)
            {
                Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
                string place = "FreeDBHandle";
                string errdesc = Information.Err().Description;
                string errdata = "";
                err_msg_simple(ref place, ref errdesc, ref errdata);
                Information.Err().Description = errdesc;
                Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            }
            DBHandle = (IntPtr)NULLPTR;
            mvarConnected = false;
        }

    /// <summary>
    /// Returns the enum value last set by SetIsolationMode, not a value read from the driver.
    /// </summary>
    public short GetIsolationMode()
    {
        return isolation_level;
    }

    /// <summary>
    /// Reads the driver's properties into Properties one item at a time. An exception stops the
    /// sequence and is reported once, so items read before it keep their new values and later ones
    /// keep their old values.
    /// </summary>
    private void GetDBInfo()
    {

        Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        string place = "GetDBInfo";
        try
        {

            // Set to true for every connection, before any driver information is read.
            Properties.Supports_SQLDescribeParam = true;
            int enumber;
            int dbp;
            dbp = ODBC.SQL_DBMS_NAME;
            Properties.Name = GetDBInfo_String(ref dbp, 255);
            dbp = ODBC.SQL_DBMS_VER;
            Properties.Version = GetDBInfo_String(ref dbp, 255);
            dbp = 39;
            Properties.Owner = GetDBInfo_String(ref dbp, 255);
            // Upper-cases only the first letter when the text is longer than one character:
            // "owner" becomes "Owner", while a single "o" is left as it is.
            if (Strings.Len(Properties.Owner) > 1) StringType.MidStmtStr(ref Properties.Owner, 1, 1, Strings.UCase(Strings.Mid(Properties.Owner, 1, 1)));
            // When the product name contains "MySQL" in any case, User is left empty and the user
            // name is not requested.
            if (Strings.InStr(1, Properties.Name, "MySQL", Constants.vbTextCompare) == 0)
            {
                dbp = ODBC.SQL_USER_NAME;
                Properties.User = GetDBInfo_String(ref dbp, 255);
            }
            else
                Properties.User = "";

            dbp = ODBC.SQL_DRIVER_NAME;
            Properties.Driver_name = GetDBInfo_String(ref dbp, 255);

            // SQL_IDENTIFIER_QUOTE_CHAR
            string IdentQuoteChar;
            dbp = ODBC.SQL_IDENTIFIER_QUOTE_CHAR;
            IdentQuoteChar = GetDBInfo_String(ref dbp, 255);
            // With no quote character the quote becomes a single space; otherwise only the first
            // character is kept. The right quote always equals the left one, e.g. "\"" on both
            // sides.
            if (Operators.CompareString(IdentQuoteChar, "", false) == 0)
                Properties.Char_left = " ";
            else
                Properties.Char_left = Strings.Left(IdentQuoteChar, 1);
            Properties.Char_right = Properties.Char_left;

            // SQL_NEED_LONG_DATA_LEN
            string Longdatalength;
            dbp = ODBC.SQL_NEED_LONG_DATA_LEN;
            Longdatalength = GetDBInfo_String(ref dbp, 255);
            // True only when the reply starts with an upper-case "Y" (ordinal compare): "Y" gives
            // true, while "y", "N" and "" give false.
            Properties.Need_data_len = (Operators.CompareString(Strings.Left(Longdatalength, 1), "Y", false) == 0);

            dbp = ODBC.SQL_ASYNC_MODE;
            enumber = GetDBInfo_Long(ref dbp);
            // True only when the driver reports statement-level async mode; connection-level or
            // none gives false.
            Properties.Supports_async = enumber == ODBC.SQL_AM_STATEMENT;

            int dbp_txn;           // what level of isolation is supported?
            dbp_txn = 72;
            Properties.Txn_option = GetDBInfo_Long(ref dbp_txn);

            int dbp_txn2;           // is transactability supported? 
            dbp_txn2 = ODBC.SQL_TXN_CAPABLE;
            Properties.Txn_capable = GetDBInfo_Long(ref dbp_txn2);

            int dbp_gd;
            dbp_gd = ODBC.SQL_GETDATA_EXTENSIONS;
            Properties.Getdata_extensions = GetDBInfo_Long(ref dbp_gd);

            // Derived from the extensions bitmask just read, so it is false whenever that read
            // returned 0.
            Properties.Getdata_anycol = ((Properties.Getdata_extensions & ODBC.SQL_GD_ANY_COLUMN) != 0);

            int dbp_namecase;
            dbp_namecase = ODBC.SQL_IDENTIFIER_CASE;
            Properties.Namecase = GetDBInfo_Long(ref dbp_namecase);

            int dbp_dsn;
            dbp_dsn = ODBC.SQL_DATA_SOURCE_NAME;
            Properties.Datasource = GetDBInfo_String(ref dbp_dsn, 255);

            int dbp_server;
            dbp_server = ODBC.SQL_SERVER_NAME;
            Properties.Sqlserver_dbname = GetDBInfo_String(ref dbp_server, 255);

            int dbp_drvver;
            dbp_drvver = ODBC.SQL_DRIVER_VER;
            Properties.Driver_version = GetDBInfo_String(ref dbp_drvver, 255);

            int dbp_odbc;
            dbp_odbc = 77;
            Properties.Odbc_version = GetDBInfo_String(ref dbp_odbc, 255);

            int dbp_own;
            dbp_own = ODBC.SQL_SCHEMA_USAGE;
            Properties.Owner_Usage = GetDBInfo_Long(ref dbp_own);
            if ((dbug))
            {
                string title = "About to call GetDBInfo(SQL_KEYWORDS).....";
                string blank1 = "", blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
                mod_trace_db(ref title, ref blank1, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
            }
            int dbp_kwd;

            dbp_kwd = ODBC.SQL_KEYWORDS;
            // A larger buffer than the 255 used for the other items, because the keyword list is
            // much longer than a name or version.
            Properties.keywords = GetDBInfo_String(ref dbp_kwd, 20000);
        }
        catch (Exception e)
        {
            Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
            string errdata = "";
            Microsoft.VisualBasic.ErrObject err;
            err = Information.Err();
            string errdesc = err.Description;
            err_msg_simple(ref place, ref errdesc, ref errdata);
            err.Description = errdesc;
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        }
    }

    /// <summary>
    /// Returns null with errmsg set when there is no connection, Options are not set, any
    /// registered query is executing, or the statement handle cannot be allocated. An AsyncMode of
    /// -1 means use Options.AsyncMode. Queries that succeed are registered in Queries under their
    /// number.
    /// </summary>
    public aqtquery CreateQuery(short AsyncMode = -1)
    {
        aqtquery CreateQuery;
        string place;
        place = "CreateQuery";
        Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        try
        {
            errmsg = "";

            // sanity checks
            if (!mvarConnected)
            {
                errmsg = "Database connection does not exist";
                return null;
            }

            if (mvarOptions == null)
            {
                errmsg = "Options have not been set";
                return null;
            }

            // Check for any running queries
            string key;
            aqtquery qobj;
            // Only one running statement is allowed per connection. Every registered query is
            // checked, not just the latest.
            foreach (object queryItem in mvarQueries)
            {
                qobj = (aqtquery)queryItem;
                if (qobj.IsExecuting())
                {
                    errmsg = "Cannot start a query while another query is still running";
                    return null;
                }

            }


            // Add a new prepared query
            qobj = new aqtquery();
            qobj.QueryDB = this;
            qobj.Options = mvarOptions;
            bool debugmode = dbug;
            qobj.SetDebug(ref debugmode);
            // The key is the new counter value as a string, e.g. "3" on the third call.
            queryno = queryno + 1;
            qobj.query_id = queryno.ToString();

            key = queryno.ToString();
            qobj.ObjectKey = key;

            // Allocate a handle
            if (qobj.AllocStmt(ref mvarEnvHandle, ref DBHandle) != ODBC.SQL_SUCCESS)
            {
                GetErrorMsg(ref place);
                return null;
            }
            // A duplicate key would make Collection.Add throw. The counter prevents that within
            // one instance.
            mvarQueries.Add(qobj, key);

            // Get default async mode 
            if (AsyncMode == -1)  // if a mode is not specified..use current default mode
                AsyncMode = mvarOptions.AsyncMode;
            qobj.SetAsyncMode(AsyncMode);
            CreateQuery = qobj;
        }
        catch (Exception e)
        {
            Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
            string errdesc = Conversions.ToString(Information.Err().Number);
            string errdata = "";
            err_msg_simple(ref place, ref errdesc, ref errdata);
            CreateQuery = null;
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        }

        return CreateQuery;
    }

    /// <summary>
    /// Allocates a statement handle with message boxes before and after. The query gets no QueryDB,
    /// Options, debug setting or key, and is not added to Queries. Returns null when allocation
    /// fails.
    /// </summary>
    public aqtquery CreateQueryTest()
    {
        aqtquery CreateQueryTest;

        Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        try
        {
            // Create a new prepared query
            aqtquery qobj;
            qobj = new aqtquery();

            // Allocate a handle
            CommonRoutines.msg_box("About to alloc handle");
            if (qobj.AllocStmt(ref mvarEnvHandle, ref DBHandle) != ODBC.SQL_SUCCESS)
                qobj = null;  // return nothing

            CommonRoutines.msg_box("Allocated handle");
            CreateQueryTest = qobj;

        }
        catch (Exception e)
        {
            Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
            string place = "CreateQuery";
            string errdesc = Conversions.ToString(Information.Err().Number);
            string errdata = "";
            err_msg_simple(ref place, ref errdesc, ref errdata);
            CreateQueryTest = null;
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        }

        return CreateQueryTest;
    }

    /// <summary>
    /// Sets the login timeout on the allocated handle and returns the driver's return code, or 0
    /// when there is no handle yet. AllocHandle has to run first for this call to take effect.
    /// </summary>
    public int SetConnectTimeout(ref int TimeOutSecs)
    {
        // Call this before connecting

        if (DBHandle == (IntPtr)NULLPTR)
        {
            return 0;
        }
        if ((dbug))
        {
            string title = "SetConnectTimeout";
            string timeoutText = Conversions.ToString(TimeOutSecs);
            string blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
            mod_trace_db(ref title, ref timeoutText, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
            // The traced text is converted back to the number and stored into the ref argument.
            TimeOutSecs = Conversions.ToInteger(timeoutText);
        }

        return ODBC.SQLSetConnectAttrL(DBHandle, ODBC.SQL_LOGIN_TIMEOUT, TimeOutSecs, CommonRoutines.INTLEN);

    }

    /// <summary>
    /// Sets the current catalog on the connection and returns the driver's return code. It returns
    /// 0 when there is no handle or the name is empty. Exceptions are swallowed, so 0 can also mean
    /// the call threw.
    /// </summary>
    public int SetConnectQualifier(ref string QualiferName)
    {
        int SetConnectQualifier = default;
        if (DBHandle == (IntPtr)NULLPTR)
        {
            SetConnectQualifier = 0;
            return SetConnectQualifier;
        }

        if ((dbug))
        {
            string title = "SetConnectQualifier";
            string blank2 = "", blank3 = "", blank4 = "", blank5 = "", blank6 = "", blank7 = "";
            mod_trace_db(ref title, ref QualiferName, ref blank2, ref blank3, ref blank4, ref blank5, ref blank6, ref blank7);
        }
        try
        {
            int QualiferLength;
            IntPtr p;
            QualiferLength = Strings.Len(QualiferName);
            if (QualiferLength > 0)
            {
                // The name is copied to unmanaged memory for the attribute call, and that memory
                // is released right after the call.
                p = CommonRoutines.StringToBuffer(QualiferName, false);
                SetConnectQualifier = ODBC.SQLSetConnectAttrP(DBHandle, ODBC.SQL_ATTR_CURRENT_CATALOG, p, QualiferLength);
                // Dispose it
                System.Runtime.InteropServices.Marshal.FreeHGlobal(p);
            }

        }
        catch (Exception e)
        {
            Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        }
        return SetConnectQualifier;
    }

    /// <summary>
    /// Every error report in this class ends here, so dbenv must be set before any failure can be
    /// reported.
    /// </summary>
    internal void do_msg(ref string msg)
    {
        dbenv.do_msg(ref msg);
    }

    /// <summary>
    /// Runs init when the object is constructed; any exception becomes a message through do_msg
    /// instead of propagating.
    /// </summary>
    private void Class_Init()
    {
        Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        try
        {
            init();
        }
        catch (Exception e)
        {
            Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
            string msg = "Error initialising aqtdb class: " + Conversion.ErrorToString(Information.Err().Number);
            do_msg(ref msg);
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        }
    }

    public aqtdb()
    {
        Class_Init();
    }

    /// <summary>
    /// The string from the last successful Connect.
    /// </summary>
    public string ConnectString { get { return ConnectStringSaved; } }

    /// <summary>
    /// Runs a query and returns one Collection per row, holding the column values as strings; cols
    /// receives the column collection. Row fetching ends at the first FetchOne result other than
    /// SQL_SUCCESS, including the end of the data, and no error is set for it. Earlier step
    /// failures set errmsg and return the rows gathered so far, which is none.
    /// </summary>
    public Collection GetData(string sql, ref string errmsg, ref Collection cols, int maxrows = 0, int maxcollen = 500)
    {
        Collection GetData;
        // cols returns collection of column names, GetData returns a collection of collections
        int ccols = default;
        int rc;
        string[] rdata;
        aqtquery qobj;
        errmsg = "";
        cols = new Collection();
        GetData = new Collection();
        qobj = null;

        try
        {
            // Create query object
            qobj = CreateQuery();
            if (qobj == null)      // problem creating query or no connection
            {
                errmsg = GetError();
                return GetData;
            }

            // set max rows if necessary
            if (maxrows != 0) rc = qobj.SetMaxRows(ref maxrows);

            // put the query in the pipe
            rc = qobj.Prepare(ref sql);
            if (rc != ODBC.SQL_SUCCESS)
            {
                errmsg = qobj.GetError();
                return GetData;
            }

            // Go and get the query
            bool execflag = false;
            rc = qobj.Execute(ref execflag);
            if (rc != ODBC.SQL_SUCCESS)
            {
                errmsg = qobj.GetError();
                return GetData;
            }
            // The count written back through colcount is replaced just below by Columns.Count,
            // which is the value used.
            short colcount = (short)ccols;
            rc = qobj.GetColInfo(ref colcount);
            ccols = colcount;
            if (rc != ODBC.SQL_SUCCESS)
            {
                errmsg = qobj.GetError();
                return GetData;
            }
            cols = qobj.Columns;
            ccols = qobj.Columns.Count;

            // Now fetch each row
            rdata = new string[ccols + 1];

            string bindname = "load_data";
            bool blobsAsFiles = false, lobTypeInfo = false, alwaysBlobsAsFiles = false, forFile = false;
            rc = qobj.BindCols(ref bindname, ref maxcollen, ref blobsAsFiles, ref lobTypeInfo, ref alwaysBlobsAsFiles, ref forFile);
            if (rc != ODBC.SQL_SUCCESS)
            {
                errmsg = qobj.GetError();
                return GetData;
            }
            // The flags are passed by reference, so they are set again before each FetchOne call
            // to start each row from the same options.
            bool fetchopt1 = false, fetchopt2 = false, fetchopt3 = true, fetchopt4 = false, fetchopt5 = false, fetchopt6 = true, fetchopt7 = false, fetchopt8 = false;
            string fetchtext1 = "", fetchtext2 = "", fetchtext3 = "";
            rc = qobj.FetchOne(ref rdata, ref maxcollen, null, ref fetchopt1, ref fetchopt2, ref fetchopt3, ref fetchopt4, ref fetchopt5, ref fetchopt6, ref fetchtext1, ref fetchtext2, ref fetchtext3, ref fetchopt7, ref fetchopt8);
            while (rc == ODBC.SQL_SUCCESS)
            {
                Collection row;
                row = new Collection();
                short i;
                short loopTo = (short)ccols;
                for (i = 1; i <= loopTo; i++)
                    row.Add(rdata[i], null, null, null);
                GetData.Add(row);
                fetchopt1 = false; fetchopt2 = false; fetchopt3 = true; fetchopt4 = false; fetchopt5 = false; fetchopt6 = true; fetchopt7 = false; fetchopt8 = false;
                fetchtext1 = ""; fetchtext2 = ""; fetchtext3 = "";
                rc = qobj.FetchOne(ref rdata, ref maxcollen, null, ref fetchopt1, ref fetchopt2, ref fetchopt3, ref fetchopt4, ref fetchopt5, ref fetchopt6, ref fetchtext1, ref fetchtext2, ref fetchtext3, ref fetchopt7, ref fetchopt8);
                // Tested after the next row has been fetched. With maxrows 2, the loop breaks once
                // two rows are stored, and the third row already fetched is dropped.
                if ((maxrows != 0) && (GetData.Count >= maxrows))
                    break;
            }

        }

        catch (Exception e)
        {
            Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
            errmsg = e.Message;
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        }
        finally
        {
            // Close the query
            if (qobj != null)
            {
                string closeplace = "GetData";
                bool closeflag = true;
                // The finally block also runs on the early returns and after a caught exception,
                // so any query created here is closed.
                qobj.CloseQuery(ref closeplace, ref closeflag);
            }
        }
        return GetData;

    }

    /// <summary>
    /// Same flow as GetData, but each row adds only its first column, so the result is a flat
    /// collection of strings.
    /// </summary>
    public Collection GetDataOneCol(string sql, ref string errmsg, ref Collection cols, int maxrows = 0, int maxcollen = 500)
    {
        Collection GetDataOneCol;
        // cols returns one column, get returned in collection of strings 
        int ccols = default;
        int rc;
        string[] rdata;
        aqtquery qobj = null;

        cols = new Collection();
        GetDataOneCol = new Collection();
        errmsg = "";
        try
        {
            // Create query object
            qobj = CreateQuery();
            if (qobj == null)      // problem creating query or no connection
            {
                errmsg = GetError();
                return GetDataOneCol;
            }

            // set max rows if necessary
            if (maxrows != 0) rc = qobj.SetMaxRows(ref maxrows);

            // put the query in the pipe
            rc = qobj.Prepare(ref sql);
            if (rc != ODBC.SQL_SUCCESS)
            {
                errmsg = qobj.GetError();
                return GetDataOneCol;
            }

            // Go and get the query
            bool execflag = false;
            rc = qobj.Execute(ref execflag);
            if (rc != ODBC.SQL_SUCCESS)
            {
                errmsg = qobj.GetError();
                return GetDataOneCol;
            }
            short colcount = (short)ccols;
            rc = qobj.GetColInfo(ref colcount);
            ccols = colcount;
            if (rc != ODBC.SQL_SUCCESS)
            {
                errmsg = qobj.GetError();
                return GetDataOneCol;
            }
            cols = qobj.Columns;
            ccols = qobj.Columns.Count;

            // Now fetch each row
            rdata = new string[ccols + 1];

            string bindname = "load_data";
            bool blobsAsFiles = false, lobTypeInfo = false, alwaysBlobsAsFiles = false, forFile = false;
            rc = qobj.BindCols(ref bindname, ref maxcollen, ref blobsAsFiles, ref lobTypeInfo, ref alwaysBlobsAsFiles, ref forFile);
            if (rc != ODBC.SQL_SUCCESS)
            {
                errmsg = qobj.GetError();
                return GetDataOneCol;
            }
            bool fetchopt1 = false, fetchopt2 = false, fetchopt3 = true, fetchopt4 = false, fetchopt5 = false, fetchopt6 = true, fetchopt7 = false, fetchopt8 = false;
            string fetchtext1 = "", fetchtext2 = "", fetchtext3 = "";
            rc = qobj.FetchOne(ref rdata, ref maxcollen, null, ref fetchopt1, ref fetchopt2, ref fetchopt3, ref fetchopt4, ref fetchopt5, ref fetchopt6, ref fetchtext1, ref fetchtext2, ref fetchtext3, ref fetchopt7, ref fetchopt8);
            while (rc == ODBC.SQL_SUCCESS)
            {
                // Only column 1 is kept; any other columns are fetched and ignored.
                GetDataOneCol.Add(rdata[1], null, null, null);
                fetchopt1 = false; fetchopt2 = false; fetchopt3 = true; fetchopt4 = false; fetchopt5 = false; fetchopt6 = true; fetchopt7 = false; fetchopt8 = false;
                fetchtext1 = ""; fetchtext2 = ""; fetchtext3 = "";
                rc = qobj.FetchOne(ref rdata, ref maxcollen, null, ref fetchopt1, ref fetchopt2, ref fetchopt3, ref fetchopt4, ref fetchopt5, ref fetchopt6, ref fetchtext1, ref fetchtext2, ref fetchtext3, ref fetchopt7, ref fetchopt8);
                if ((maxrows != 0) && (GetDataOneCol.Count >= maxrows))
                    break;
            }

        }

        catch (Exception e)
        {
            Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
            errmsg = e.Message;
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
        }
        finally
        {
            // Close the query
            if (qobj != null)
            {
                string closeplace = "GetData";
                bool closeflag = true;
                qobj.CloseQuery(ref closeplace, ref closeflag);
            }
        }
        return GetDataOneCol;

    }

    /// <summary>
    /// Returns the first column of the first row, or null when there is an error or no rows.
    /// maxrows is 0, so every row is still fetched, with values of up to 10000 characters.
    /// </summary>
    public string GetDataOneVal(string sql, ref string errmsg)
    {
        Collection dta;
        Collection cols = null;
        errmsg = "";
        dta = GetDataOneCol(sql, ref errmsg, ref cols, 0, 10000);
        if ((Operators.CompareString(errmsg, "", false) != 0))
            return null;
        if (dta.Count == 0)
            return null;
        return dta[1].ToString();
    }

    /// <summary>
    /// Runs a statement directly without preparing it. It returns "" on success, or the error text
    /// otherwise. NumRowsAffected is reset to 0 and then set from the query's row count.
    /// </summary>
    public string Execute(string sql, [Optional][DefaultParameterValue(0)] ref int NumRowsAffected)
    {
        string Execute;
        aqtquery qobj = null;

        Execute = "";
        NumRowsAffected = 0;
        try
        {
            // Create query object
            qobj = CreateQuery();
            if (qobj == null)      // problem creating query or no connection
            {
                Execute = GetError();
                return Execute;
            }

            // Execute it
            int rc;
            rc = qobj.ExecDirect(ref sql);
            if (rc != ODBC.SQL_SUCCESS)
            {
                Execute = qobj.GetError();
                return Execute;
            }

            // Did it affect any rows?
            NumRowsAffected = qobj.GetNumRows();

        }

        catch (Exception e)
        {
            Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(e);
            Execute = e.Message;
            Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
            // Returning from the catch still runs the finally block, so the query is closed on
            // this path too.
            return Execute;
        }
        finally
        {
            // Close the query
            if (qobj != null)
            {
                string closeplace = "Execute";
                bool closeflag = true;
                qobj.CloseQuery(ref closeplace, ref closeflag);
            }
        }
        return Execute;

    }
    }
}
