using Microsoft.VisualBasic;

namespace aqtdbinterface
{
    // The rows the catalog calls return (aqtdbenv.GetDataSources/GetDrivers, aqtdb.GetTables, ...).

    /// <summary>A data source from aqtdbenv.GetDataSources.</summary>
    public class aqtdb_DataSource
    {
        public string DataSourceName = "";
        /// <summary>The data source's driver, as named in odbcinst.ini.</summary>
        public string DataSourceDesc = "";
    }

    /// <summary>A driver from aqtdbenv.GetDrivers.</summary>
    public class aqtdb_Driver
    {
        public string DriverName = "";
        /// <summary>The driver's "key=value" attributes from odbcinst.ini, separated by NULs.</summary>
        public string DriverDesc = "";
    }

    /// <summary>A table, view or other object from aqtdb.GetTables (SQLTables).</summary>
    public class aqtdb_Table
    {
        public string CatalogName = "";
        public string SchemaName = "";
        public string TableName = "";
        public string TableType = "";
        public string TableDesc = "";
    }

    /// <summary>A schema from aqtdb.GetSchemas (a database where the driver has catalogs only).</summary>
    public class aqtdb_Schema
    {
        public string SchemaName = "";
    }

    /// <summary>A column from aqtdb.GetColumns (SQLColumns).</summary>
    public class aqtdb_Column
    {
        public string ColName = "";
        /// <summary>The driver's type name, for example "varchar".</summary>
        public string ColType = "";
        public short ColDataType;
        public int ColPrec;
        public short ColScale;
        /// <summary>True when the column is declared NOT NULL.</summary>
        public bool ColNull;
        public string ColDefault = "";
        public string ColDesc = "";
        public int Colno;
    }

    /// <summary>A column of a table's primary key (SQLPrimaryKeys).</summary>
    public class aqtdb_PrimaryKey
    {
        public string IndColName = "";
        public string PKName = "";
        public short KeySeq;
    }

    /// <summary>A column of the first unique index of a table (SQLStatistics).</summary>
    public class aqtdb_PrimaryIndex
    {
        public string IndColName = "";
        public string IndexName = "";
    }

    /// <summary>An index of a table with its columns (SQLStatistics).</summary>
    public class aqtdb_Index
    {
        public string IndexSchema = "";
        public string IndexName = "";
        public bool Unique;
        /// <summary>aqtdb_IndexColumn, in key order.</summary>
        public Collection IndexCols = new Collection();
    }

    public class aqtdb_IndexColumn
    {
        public string IndexColName = "";
        public bool Ascending = true;
        public short OrdinalPosition;
    }

    /// <summary>A foreign key between two tables (SQLForeignKeys).</summary>
    public class aqtdb_ForeignKey
    {
        public string pk_dbname = "";
        public string pk_schema = "";
        public string pk_tabname = "";
        public string fk_dbname = "";
        public string fk_schema = "";
        public string fk_tabname = "";
        /// <summary>"Cascade", "Restrict", "Set Null", "No Action" or "Set Default".</summary>
        public string upd_rule = "";
        public string del_rule = "";
        public string f_kname = "";
        /// <summary>aqtdb_ForeignKeyCol, in key order.</summary>
        public Collection fkcols = new Collection();
    }

    public class aqtdb_ForeignKeyCol
    {
        public string pkcol = "";
        public string fkcol = "";
    }

    /// <summary>A privilege on a table (SQLTablePrivileges).</summary>
    public class aqtdb_TablePrivilege
    {
        public string Grantor = "";
        public string Grantee = "";
        public string Privilege = "";
        public string Grantable = "";
    }

    /// <summary>A parameter of a procedure (SQLProcedureColumns).</summary>
    public class aqtdb_ProcedureParm
    {
        public string ParmName = "";
        /// <summary>1 in, 2 in/out, 3 result column, 4 out, 5 return value (SQL_PARAM_*).</summary>
        public short ParmType;
        public short ParmDataType;
        public string ParmTypeC = "";
        public int ParmPrec;
        public short ParmScale;
        /// <summary>True when the parameter accepts NULL.</summary>
        public bool ParmNull;
    }

    /// <summary>A data type of the database (SQLGetTypeInfo).</summary>
    public class aqtdb_Type
    {
        public string TypeName = "";
        public short DataType;
        public string LiteralPrefix = "";
        /// <summary>CREATE_PARAMS, for example "length" or "precision,scale".</summary>
        public string TypeParms = "";
    }
}
