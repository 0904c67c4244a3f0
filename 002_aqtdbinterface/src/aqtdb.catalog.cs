using System;
using System.Collections.Generic;
using Microsoft.VisualBasic;

namespace aqtdbinterface
{
    // aqtdb: the catalog calls (SQLTables, SQLColumns, ...), each row as an aqtdb_* object.
    public partial class aqtdb
    {
        /// <summary>
        /// Runs one catalog function on a fresh statement and returns its rows, each an array of the
        /// columns' text (0-based, null for SQL NULL). errmsg gets the driver's message on failure.
        /// </summary>
        internal List<string[]> CatalogRows(Func<IntPtr, short> call, ref string errmsg)
        {
            var rows = new List<string[]>();
            errmsg = "";
            if (DBHandle == IntPtr.Zero)
            {
                errmsg = "Database connection does not exist";
                this.errmsg = errmsg;
                return rows;
            }
            var q = new aqtquery { QueryDB = this, Options = mvarOptions };
            if (q.AllocStmt(ref mvarEnvHandle, ref DBHandle) != ODBC.SQL_SUCCESS)
            {
                string place = "Catalog";
                errmsg = GetErrorMsg(ref place);
                return rows;
            }
            try
            {
                short rc = call(q.StatementHandle);
                if (!ODBC.Succeeded(rc))
                {
                    string state;
                    int native;
                    errmsg = ODBC.GetDiagnostics(ODBC.SQL_HANDLE_STMT, q.StatementHandle, out state, out native);
                    if (errmsg == "") errmsg = "Catalog call failed (rc=" + rc + ")";
                    mvarSQLState = state;
                    this.errmsg = errmsg;
                    return rows;
                }
                short ncols = 0;
                if (q.GetColInfo(ref ncols) != ODBC.SQL_SUCCESS)
                {
                    errmsg = q.GetError();
                    return rows;
                }
                string[] data = new string[ncols + 1];
                int frc;
                while ((frc = q.FetchRow(ref data, 32000, false)) == ODBC.SQL_SUCCESS)
                {
                    var row = new string[ncols];
                    Array.Copy(data, 1, row, 0, ncols);
                    rows.Add(row);
                }
                if (frc != ODBC.SQL_NO_DATA) errmsg = q.GetError();
            }
            finally
            {
                string place = "Catalog";
                bool remove = false;
                q.CloseQuery(ref place, ref remove);
            }
            return rows;
        }
    }
}
