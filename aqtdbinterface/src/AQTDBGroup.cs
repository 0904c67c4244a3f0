using System;
using System.Reflection;
using Microsoft.VisualBasic;

namespace aqtdbinterface
{
    /// <summary>
    /// The profile of one kind of database: what the program's load_system_info reads from a
    /// database's cfg file (functions, constants, column types, system queries, menus, explain and
    /// data-find settings). The collections hold the program's own objects.
    /// </summary>
    public class AQTDBGroup
    {
        /// <summary>A word that marks a place in a statement ("sqlparse" lines).</summary>
        public class AQTsqlparse
        {
            public string location = "";
            public string word1 = "";
            public string word2 = "";
        }

        /// <summary>A kind of column the data finder searches, and how ("datafind" lines).</summary>
        public class datafind_column_type
        {
            public string displayname = "";
            /// <summary>The column type names of this kind (strings).</summary>
            public Collection coltypes = new Collection();
            public string searchtype = "";
            public bool CanDoCaseIndependentSearch;
            public bool NumericType;
            public string searchstring = "";

            public datafind_column_type Clone()
            {
                var copy = (datafind_column_type)MemberwiseClone();
                copy.coltypes = new Collection();
                foreach (object t in coltypes) copy.coltypes.Add(t);
                return copy;
            }

            public override string ToString()
            {
                return displayname;
            }
        }

        /// <summary>One column the data finder looked at, for its report.</summary>
        public class datafind_columns_searched
        {
            public string colname = "";
            public string coltype = "";
            public bool searched;
            public string comments = "";
        }

        /// <summary>How a column type becomes another database's type ("typeconv" lines).</summary>
        public class typeconv
        {
            public string to_db_type = "";
            public string from_type = "";
            public string to_type = "";
            public string to_len = "";
            public string to_dec = "";
        }

        public string inifile;
        public bool useparms;
        public bool aqtprocparms;

        // Collections of the program's objects and of strings, filled from the cfg file.
        public Collection funcs;
        public Collection consts;
        public Collection ODBC_ColTypes;
        public Collection object_types;
        public Collection object_xref;
        public Collection display_coltypes;
        public Collection insert_coltypes;
        public Collection ObjSearches;
        public Collection options;
        public Collection sqlparse;
        public Collection datafind_types;
        public Collection unionverbs;
        public Collection ObjTree;
        public Collection ObjList;
        public Collection ObjDetails;
        public Collection sysqueries;
        public Collection expl_queries;
        public Collection keywords;
        /// <summary>The driver's keywords as ",word,word,".</summary>
        public string keywords2;
        // Nothing until a cfg line of that kind is read.
        public Collection datafind_changecase;
        public Collection datafind_caseon;
        public Collection datafind_caseoff;
        public Collection datafind_caseq;
        public Collection typeconvs;
        public string datafind_lower;

        /// <summary>The "tablist" entries, from 1; tlist_count of them are in use.</summary>
        public AQTCfgListQuery[] tlist;
        public short tlist_count;

        /// <summary>The admin actions, queries and DDL of this kind of database (the adm cfg files).</summary>
        public AQTAdminActions actions;

        // System query numbers ("sysquery" lines and the query types of the "queries" section).
        public short fktab_query;
        public short deptab_query;
        public short uniq_query;
        public short schema_query;
        public short table_query;
        public string table_query_tabtype;
        public short pk_query;
        public short proc_query;
        public short view_query;
        public short acc_query;
        public short acc_query2;
        public short acc_user;
        public short acc_role;
        public short[] col_query;
        public string[] col_parms;
        public short monitor_switches;
        public string mode_sql;
        public string mode_showif;
        public string oradbms;
        public string dblist_query;
        public string dbcurrent_query;
        public string dbms_function;
        public string disconnect_errcodes;

        // Explain.
        public string explain_sql;
        public string[] explain_sql_parms;
        public short explain_list;
        public short explain_cost;
        public short explain_timestamp;
        public short explainops;
        public short explainstream;
        public short explainremarks;
        public short explainremarksupd;
        public short explainsql;
        public short explainsqlopt;
        public short explaindelone;
        public short explaindelall;
        public short explaindelpack;
        public short explainstep;
        public short explainobj;
        public short explainpacklist;
        public short explainpackage;
        public short pkgsections;
        public string db2advis;
        public string db2exfmt;

        public AQTDBGroup()
        {
            inifile = "";
            actions = new AQTAdminActions();
            init();
        }

        /// <summary>Empties what the cfg file filled (before it is read again); inifile and the admin actions stay.</summary>
        public void init()
        {
            funcs = new Collection();
            consts = new Collection();
            ODBC_ColTypes = new Collection();
            object_types = new Collection();
            object_xref = new Collection();
            display_coltypes = new Collection();
            insert_coltypes = new Collection();
            ObjSearches = new Collection();
            options = new Collection();
            sqlparse = new Collection();
            datafind_types = new Collection();
            unionverbs = new Collection();
            ObjTree = new Collection();
            ObjList = new Collection();
            ObjDetails = new Collection();
            sysqueries = new Collection();
            expl_queries = new Collection();
            keywords = new Collection();
            keywords2 = "";
            datafind_lower = "";
            tlist = NewArray<AQTCfgListQuery>(100);
            table_query_tabtype = "";
            col_query = new short[5];
            col_parms = NewStrings(5);
            mode_sql = "";
            mode_showif = "";
            oradbms = "";
            dblist_query = "";
            dbcurrent_query = "";
            dbms_function = "";
            disconnect_errcodes = "";
            explain_sql = "";
            explain_sql_parms = NewStrings(21);
            db2advis = "";
            db2exfmt = "";
            datafind_changecase = datafind_caseon = datafind_caseoff = datafind_caseq = typeconvs = null;
            useparms = true;
            aqtprocparms = false;
            tlist_count = 0;
            fktab_query = deptab_query = uniq_query = schema_query = table_query = pk_query = proc_query = view_query = acc_query = acc_query2 = acc_user = acc_role = monitor_switches = explain_list = explain_cost = explain_timestamp = explainops = explainstream = explainremarks = explainremarksupd = explainsql = explainsqlopt = explaindelone = explaindelall = explaindelpack = explainstep = explainobj = explainpacklist = explainpackage = pkgsections = 0;
        }

        private static T[] NewArray<T>(int n) where T : new()
        {
            var a = new T[n + 1];
            for (int i = 0; i <= n; i++) a[i] = new T();
            return a;
        }

        private static string[] NewStrings(int n)
        {
            var a = new string[n];
            for (int i = 0; i < n; i++) a[i] = "";
            return a;
        }

        /// <summary>The ObjTree entry (menu1) whose key is key, or Nothing.</summary>
        public object FindObjTree(int key)
        {
            return FindBy(ObjTree, "key", key);
        }

        /// <summary>The ObjList entry (menu2) whose menunum is menunum, or Nothing.</summary>
        public object FindObjList(int menunum)
        {
            return FindBy(ObjList, "menunum", menunum);
        }

        /// <summary>The object_xref entry whose xrefno is xrefno, or Nothing.</summary>
        public object FindXrefEntry(int xrefno)
        {
            return FindBy(object_xref, "xrefno", xrefno);
        }

        /// <summary>The ObjDetails entry (menu3) that lists the object type objtype (any case), or Nothing.</summary>
        public object FindObjDetail(string objtype)
        {
            foreach (object d in ObjDetails)
            {
                var types = Member(d, "obj_type") as System.Collections.IEnumerable;
                if (types == null) continue;
                foreach (object t in types)
                    if (t != null && string.Equals(t.ToString(), objtype, StringComparison.OrdinalIgnoreCase)) return d;
            }
            return null;
        }

        private static object FindBy(Collection items, string member, int value)
        {
            foreach (object o in items)
            {
                object v = Member(o, member);
                if (v != null && Convert.ToInt64(v) == value) return o;
            }
            return null;
        }

        /// <summary>A public field or property of one of the program's objects, found by name in any case.</summary>
        private static object Member(object o, string name)
        {
            const BindingFlags flags = BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase;
            Type t = o.GetType();
            FieldInfo f = t.GetField(name, flags);
            if (f != null) return f.GetValue(o);
            PropertyInfo p = t.GetProperty(name, flags);
            return p != null && p.GetIndexParameters().Length == 0 ? p.GetValue(o, null) : null;
        }
    }

    /// <summary>A "tablist" entry of a cfg file: a title and the SQL that lists such objects.</summary>
    public class AQTCfgListQuery
    {
        public string title = "";
        public string sql = "";
    }

    /// <summary>A function the cfg file offers for a column type ("func" lines).</summary>
    public class AQTCfgFunc
    {
        public string coltype = "";
        /// <summary>True when coltype must match exactly (a trailing "*" in the cfg file).</summary>
        public bool exactmatch;
        public string text = "";
        public string funcname = "";
        public string to_type = "";
    }

    /// <summary>A constant the cfg file offers for a column type ("const" lines).</summary>
    public class AQTCfgConst
    {
        public string coltype = "";
        public bool exactmatch;
        public string text = "";
    }

    /// <summary>
    /// The admin part of a database profile (read from its adm cfg files): the actions, queries and
    /// DDL statements, as the program's own objects.
    /// </summary>
    public class AQTAdminActions
    {
        public Collection admactions = new Collection();
        public Collection admqueries = new Collection();
        public Collection admddls = new Collection();
        /// <summary>The standard adm cfg file is used (no database-specific one).</summary>
        public bool default_cfg;
        public bool loaded_cfg;
        public bool has_monitor;

        public void RemoveAction(object action)
        {
            RemoveItem(admactions, action);
        }

        public void RemoveQuery(object query)
        {
            RemoveItem(admqueries, query);
        }

        private static void RemoveItem(Collection items, object item)
        {
            for (int i = items.Count; i >= 1; i--)
                if (ReferenceEquals(items[i], item)) items.Remove(i);
        }
    }
}
