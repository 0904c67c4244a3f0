namespace aqtdbinterface
{
    /// <summary>One "?" parameter of a statement (aqtquery.Parms, 1-based).</summary>
    public class aqtparminfo
    {
        public string parmname = "";
        /// <summary>The SQL data type (ODBC.SQL_*), as SQLDescribeParam reports it or the caller sets it.</summary>
        public short parmtype;
        /// <summary>The type as text, for example "VARCHAR(30)".</summary>
        public string parmdtype = "";
        public int parmprec;
        public short parmscale;
        /// <summary>0 NOT NULL, 1 nullable, 2 unknown.</summary>
        public short parmnulls;
        /// <summary>1 input, 2 input/output, 4 output, 5 return value (SQL_PARAM_*).</summary>
        public short parmptype = ODBC.SQL_PARAM_INPUT;
        /// <summary>The value to send (Nothing for NULL) or, after Execute, the value that came back.</summary>
        public string parmvalue;
        /// <summary>A file the program writes an output value to.</summary>
        public string OutFile = "";
    }
}
