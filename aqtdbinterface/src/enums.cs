namespace aqtdbinterface
{
    /// <summary>The classes of this library as the program names them (their ProgId in the COM era).</summary>
    public enum PROGIDEnum
    {
        aqtdbenv = 0,
        aqtdb = 1,
        aqtquery = 2
    }

    /// <summary>The ODBC SQL data types (the coltype and parmtype codes).</summary>
    public enum DBTypesEnum : short
    {
        UNKNOWN = ODBC.SQL_UNKNOWN_TYPE,
        CHAR = ODBC.SQL_CHAR,
        NUMERIC = ODBC.SQL_NUMERIC,
        DECIMAL = ODBC.SQL_DECIMAL,
        INTEGER = ODBC.SQL_INTEGER,
        SMALLINT = ODBC.SQL_SMALLINT,
        FLOAT = ODBC.SQL_FLOAT,
        REAL = ODBC.SQL_REAL,
        DOUBLE = ODBC.SQL_DOUBLE,
        DATETIME = ODBC.SQL_DATETIME,
        TIME = ODBC.SQL_TIME,
        TIMESTAMP = ODBC.SQL_TIMESTAMP,
        VARCHAR = ODBC.SQL_VARCHAR,
        TYPE_DATE = ODBC.SQL_TYPE_DATE,
        TYPE_TIME = ODBC.SQL_TYPE_TIME,
        TYPE_TIMESTAMP = ODBC.SQL_TYPE_TIMESTAMP,
        LONGVARCHAR = ODBC.SQL_LONGVARCHAR,
        BINARY = ODBC.SQL_BINARY,
        VARBINARY = ODBC.SQL_VARBINARY,
        LONGVARBINARY = ODBC.SQL_LONGVARBINARY,
        BIGINT = ODBC.SQL_BIGINT,
        TINYINT = ODBC.SQL_TINYINT,
        BIT = ODBC.SQL_BIT,
        WCHAR = ODBC.SQL_WCHAR,
        WVARCHAR = ODBC.SQL_WVARCHAR,
        WLONGVARCHAR = ODBC.SQL_WLONGVARCHAR,
        GUID = ODBC.SQL_GUID
    }

    /// <summary>Cursor types (SQL_ATTR_CURSOR_TYPE) for aqtquery.SetCursorType.</summary>
    public enum CURSORTYPEEnum
    {
        ForwardOnly = 0,
        KeysetDriven = 1,
        Dynamic = 2,
        Static = 3
    }

    /// <summary>Concurrency (SQL_ATTR_CONCURRENCY) of a cursor.</summary>
    public enum CONCURRENCYEnum
    {
        ReadOnly = 1,
        Lock = 2,
        RowVersion = 3,
        Values = 4
    }
}
