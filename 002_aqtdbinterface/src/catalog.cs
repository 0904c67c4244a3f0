namespace aqtdbinterface
{
    /// <summary>A data source from aqtdbenv.GetDataSources.</summary>
    public class aqtdb_DataSource
    {
        public string DataSourceName = "";
        public string DataSourceDesc = "";
    }

    /// <summary>A driver from aqtdbenv.GetDrivers.</summary>
    public class aqtdb_Driver
    {
        public string DriverName = "";
        public string DriverDesc = "";
        public string DriverAttributes = "";
    }
}
