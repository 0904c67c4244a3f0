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
    
        private static short Len(string s) { return s == null ? (short)0 : (short)ODBC.SQL_NTS; }

        private static string NullIfEmpty(string s) { s = (s ?? "").Trim(); return s == "" ? null : s; }

        private static short ToShort(string s) { short v; return short.TryParse(s, out v) ? v : (short)0; }

        private static int ToInt(string s) { int v; return int.TryParse(s, out v) ? v : 0; }

        /// <summary>
        /// Where an owner name goes in a catalog call: the schema argument when the driver has schemas
        /// (SQL_SCHEMA_USAGE) and the caller means a schema, otherwise the catalog argument (MySQL and
        /// MariaDB call their databases catalogs).
        /// </summary>
        private void SplitOwner(string owner, bool useSchema, string dbname, out string catalog, out string schema)
        {
            owner = NullIfEmpty(owner);
            catalog = NullIfEmpty(dbname);
            schema = null;
            if (owner == null) return;
            if (useSchema && Properties.Owner_Usage != 0) schema = owner;
            else catalog = owner;
        }

        /// <summary>Tables of the given types ("TABLE,VIEW"; "" for all) in a schema ("" for all).</summary>
        public Collection GetTables(string schema, string tabletypes, bool useSchema, ref string errmsg)
        {
            string cat, sch;
            SplitOwner(schema, useSchema, null, out cat, out sch);
            string types = NullIfEmpty(tabletypes);
            var coll = new Collection();
            foreach (string[] r in CatalogRows((s) => ODBC.SQLTables(s, cat, Len(cat), sch, Len(sch), "%", ODBC.SQL_NTS, types, Len(types)), ref errmsg))
                coll.Add(new aqtdb_Table { CatalogName = r[0] ?? "", SchemaName = r[1] ?? r[0] ?? "", TableName = r[2] ?? "", TableType = r[3] ?? "", TableDesc = r[4] ?? "" });
            return coll;
        }

        /// <summary>
        /// The schemas that hold objects of the given types ("" for all), sorted, each once; where the
        /// driver has no schemas, its catalogs (databases).
        /// </summary>
        public Collection GetSchemas(string tabletypes, ref string errmsg)
        {
            bool schemas = Properties.Owner_Usage != 0;
            string types = NullIfEmpty(tabletypes);
            var rows = schemas
                ? CatalogRows((s) => ODBC.SQLTables(s, null, 0, "%", ODBC.SQL_NTS, "%", ODBC.SQL_NTS, types, Len(types)), ref errmsg)
                : CatalogRows((s) => ODBC.SQLTables(s, "%", ODBC.SQL_NTS, "", 0, "", 0, "", 0), ref errmsg);
            var names = new SortedSet<string>(StringComparer.Ordinal);
            foreach (string[] r in rows) names.Add((schemas ? r[1] : r[0]) ?? "");
            var coll = new Collection();
            foreach (string n in names) coll.Add(new aqtdb_Schema { SchemaName = n });
            return coll;
        }

        /// <summary>The columns of one table, in their order.</summary>
        public Collection GetColumns(string dbname, string owner, string tname, bool useSchema, ref string errmsg)
        {
            string cat, sch;
            SplitOwner(owner, useSchema, dbname, out cat, out sch);
            string tab = (tname ?? "").Trim();
            var coll = new Collection();
            foreach (string[] r in CatalogRows((s) => ODBC.SQLColumns(s, cat, Len(cat), sch, Len(sch), tab, ODBC.SQL_NTS, "%", ODBC.SQL_NTS), ref errmsg))
            {
                // The table name is a search pattern ("_" matches any character): keep only this table.
                if (!string.Equals(r[2], tab, StringComparison.OrdinalIgnoreCase)) continue;
                coll.Add(new aqtdb_Column
                {
                    ColName = r[3] ?? "",
                    ColDataType = ToShort(r[4]),
                    ColType = r[5] ?? "",
                    ColPrec = ToInt(r[6]),
                    ColScale = ToShort(r[8]),
                    ColNull = ToShort(r[10]) == 0,
                    ColDesc = r[11] ?? "",
                    ColDefault = r[12] ?? "",
                    Colno = r.Length > 16 ? ToInt(r[16]) : coll.Count + 1
                });
            }
            return coll;
        }

        /// <summary>The primary key columns of a table, in key order.</summary>
        public Collection GetPrimaryKey(string dbname, string owner, string tname, ref string errmsg)
        {
            string cat, sch;
            SplitOwner(owner, true, dbname, out cat, out sch);
            string tab = (tname ?? "").Trim();
            var keys = new List<aqtdb_PrimaryKey>();
            foreach (string[] r in CatalogRows((s) => ODBC.SQLPrimaryKeys(s, cat, Len(cat), sch, Len(sch), tab, ODBC.SQL_NTS), ref errmsg))
                keys.Add(new aqtdb_PrimaryKey { IndColName = r[3] ?? "", KeySeq = ToShort(r[4]), PKName = r[5] ?? "" });
            keys.Sort((a, b) => a.KeySeq.CompareTo(b.KeySeq));
            var coll = new Collection();
            foreach (var k in keys) coll.Add(k);
            return coll;
        }

        /// <summary>Every index of a table (SQLStatistics), each with its columns in key order.</summary>
        public Collection GetIndexes(string owner, string tname, ref string errmsg)
        {
            return IndexCollection(Statistics(owner, null, tname, ODBC.SQL_INDEX_ALL, ref errmsg));
        }

        /// <summary>The columns of the table's first unique index: its key where it has no declared primary key.</summary>
        public Collection GetPrimaryIndex(string dbname, string owner, string tname, ref string errmsg)
        {
            var coll = new Collection();
            foreach (aqtdb_Index ix in IndexCollection(Statistics(owner, dbname, tname, ODBC.SQL_INDEX_UNIQUE, ref errmsg)))
            {
                if (!ix.Unique) continue;
                foreach (aqtdb_IndexColumn c in ix.IndexCols)
                    coll.Add(new aqtdb_PrimaryIndex { IndColName = c.IndexColName, IndexName = ix.IndexName });
                break;
            }
            return coll;
        }

        private List<string[]> Statistics(string owner, string dbname, string tname, short unique, ref string errmsg)
        {
            string cat, sch;
            SplitOwner(owner, true, dbname, out cat, out sch);
            string tab = (tname ?? "").Trim();
            return CatalogRows((s) => ODBC.SQLStatistics(s, cat, Len(cat), sch, Len(sch), tab, ODBC.SQL_NTS, (ushort)unique, (ushort)ODBC.SQL_QUICK), ref errmsg);
        }

        private static Collection IndexCollection(List<string[]> rows)
        {
            var byName = new Dictionary<string, aqtdb_Index>();
            var order = new List<aqtdb_Index>();
            foreach (string[] r in rows)
            {
                // TYPE 0 (SQL_TABLE_STAT) is the row about the table itself, not an index.
                if (ToShort(r[6]) == 0 || string.IsNullOrEmpty(r[5])) continue;
                aqtdb_Index ix;
                string key = (r[1] ?? "") + "." + r[5];
                if (!byName.TryGetValue(key, out ix))
                {
                    ix = new aqtdb_Index { IndexSchema = r[4] ?? r[1] ?? "", IndexName = r[5], Unique = ToShort(r[3]) == 0 };
                    byName.Add(key, ix);
                    order.Add(ix);
                }
                ix.IndexCols.Add(new aqtdb_IndexColumn { IndexColName = r[8] ?? "", OrdinalPosition = ToShort(r[7]), Ascending = r[9] != "D" });
            }
            var coll = new Collection();
            foreach (var ix in order) coll.Add(ix);
            return coll;
        }

        /// <summary>
        /// Foreign keys of a table: with ctype "P" the keys it holds (pointing at its parent tables),
        /// otherwise the keys of other tables that point at it. Where the driver has no schemas, the
        /// catalog (database) is a table's schema, as in GetTables, and no database is given.
        /// </summary>
        public Collection GetForeignKeys(string owner, string tname, string ctype, ref string errmsg)
        {
            string cat, sch;
            SplitOwner(owner, true, null, out cat, out sch);
            string tab = (tname ?? "").Trim();
            bool parents = string.Equals(ctype, "P", StringComparison.OrdinalIgnoreCase);
            var rows = parents
                ? CatalogRows((s) => ODBC.SQLForeignKeys(s, null, 0, null, 0, null, 0, cat, Len(cat), sch, Len(sch), tab, ODBC.SQL_NTS), ref errmsg)
                : CatalogRows((s) => ODBC.SQLForeignKeys(s, cat, Len(cat), sch, Len(sch), tab, ODBC.SQL_NTS, null, 0, null, 0, null, 0), ref errmsg);
            var keys = new Dictionary<string, aqtdb_ForeignKey>();
            var coll = new Collection();
            foreach (string[] r in rows)
            {
                string id = string.Join("\0", r[4], r[5], r[6], r[0], r[1], r[2], r[11]);
                aqtdb_ForeignKey fk;
                if (!keys.TryGetValue(id, out fk))
                {
                    fk = new aqtdb_ForeignKey
                    {
                        pk_dbname = r[1] == null ? "" : r[0] ?? "", pk_schema = r[1] ?? r[0] ?? "", pk_tabname = r[2] ?? "",
                        fk_dbname = r[5] == null ? "" : r[4] ?? "", fk_schema = r[5] ?? r[4] ?? "", fk_tabname = r[6] ?? "",
                        upd_rule = RuleName(r[9]), del_rule = RuleName(r[10]), f_kname = r[11] ?? ""
                    };
                    keys.Add(id, fk);
                    coll.Add(fk);
                }
                fk.fkcols.Add(new aqtdb_ForeignKeyCol { pkcol = r[3] ?? "", fkcol = r[7] ?? "" });
            }
            return coll;
        }

        private static string RuleName(string rule)
        {
            switch (ToShort(rule))
            {
                case 0: return "Cascade";
                case 1: return "Restrict";
                case 2: return "Set Null";
                case 4: return "Set Default";
                default: return "No Action";
            }
        }

        /// <summary>The privileges granted on a table.</summary>
        public Collection GetTablePrivileges(string owner, string tname, ref string errmsg)
        {
            string cat, sch;
            SplitOwner(owner, true, null, out cat, out sch);
            string tab = (tname ?? "").Trim();
            var coll = new Collection();
            foreach (string[] r in CatalogRows((s) => ODBC.SQLTablePrivileges(s, cat, Len(cat), sch, Len(sch), tab, ODBC.SQL_NTS), ref errmsg))
                coll.Add(new aqtdb_TablePrivilege { Grantor = r[3] ?? "", Grantee = r[4] ?? "", Privilege = r[5] ?? "", Grantable = r[6] ?? "" });
            return coll;
        }

        /// <summary>The parameters (and result columns) of a procedure, in their order.</summary>
        public Collection GetProcedureParms(string dbname, string owner, string procname, ref string errmsg)
        {
            string cat, sch;
            SplitOwner(owner, true, dbname, out cat, out sch);
            string proc = (procname ?? "").Trim();
            var coll = new Collection();
            foreach (string[] r in CatalogRows((s) => ODBC.SQLProcedureColumns(s, cat, Len(cat), sch, Len(sch), proc, ODBC.SQL_NTS, "%", ODBC.SQL_NTS), ref errmsg))
                coll.Add(new aqtdb_ProcedureParm
                {
                    ParmName = r[3] ?? "",
                    ParmType = ToShort(r[4]),
                    ParmDataType = ToShort(r[5]),
                    ParmTypeC = r[6] ?? "",
                    ParmPrec = ToInt(r[7]),
                    ParmScale = ToShort(r[9]),
                    ParmNull = ToShort(r[11]) != 0
                });
            return coll;
        }

        /// <summary>The data types the database offers (SQLGetTypeInfo).</summary>
        public Collection GetTypes(ref string errmsg)
        {
            var coll = new Collection();
            foreach (string[] r in CatalogRows((s) => ODBC.SQLGetTypeInfo(s, ODBC.SQL_ALL_TYPES), ref errmsg))
                coll.Add(new aqtdb_Type { TypeName = r[0] ?? "", DataType = ToShort(r[1]), LiteralPrefix = r[3] ?? "", TypeParms = r[5] ?? "" });
            return coll;
        }
}
}
