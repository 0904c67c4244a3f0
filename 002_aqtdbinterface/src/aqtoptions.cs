using System;

namespace aqtdbinterface
{
    /// <summary>Options that every query of a connection starts with.</summary>
    public class aqtoptions : MarshalByRefObject
    {
        /// <summary>0: run queries synchronously; 1: asynchronously where the driver can.</summary>
        public short AsyncMode;
    }
}
