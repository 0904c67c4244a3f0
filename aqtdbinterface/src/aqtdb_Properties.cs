/*
 * Holds the connected database's description as plain public fields, with empty strings, false and
 * 0 until filled. DisplayDBInfo prints many of them. Catalog calls read Owner_Usage.
 */
namespace aqtdbinterface
{
    /// <summary>What SQLGetInfo told about the connected database (aqtdb.GetDBInfo fills it on Connect).</summary>
    public class aqtdb_Properties
    {
        public string Name = "";
        public string Version = "";
        public string Owner = "";
        public string User = "";
        public string Driver_name = "";
        public string Driver_version = "";
        public string Odbc_version = "";
        public string Datasource = "";
        public string Sqlserver_dbname = "";
        public string Char_left = "";
        public string Char_right = "";
        public string keywords = "";
        public bool Need_data_len;
        public bool Supports_async;
        public bool Supports_SQLDescribeParam;
        public bool Getdata_anycol;
        public int Getdata_extensions;
        public int Txn_option;
        public int Txn_capable;
        /// <summary>SQL_IDENTIFIER_CASE: 1 upper, 2 lower, 3 sensitive, 4 mixed.</summary>
        public int Namecase;
        /// <summary>
        /// Nonzero means the driver has schemas. SplitOwner then passes an owner as the schema, and
        /// GetSchemas lists schemas instead of catalogs.
        /// </summary>
        public int Owner_Usage;
    }
}
