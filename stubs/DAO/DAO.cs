// Stand-in for Microsoft DAO (the Access database engine), which no registry serves and which can't run here.
// Only the members the program calls (reading an Access view's definition). Opening a database always fails
// with DAO's own "can't open" error, so the program reports that the definition could not be read.
using System;
using System.Collections.Generic;

namespace DAO
{
    public class DBEngine
    {
        private readonly Workspaces workspaces = new Workspaces();
        public Workspaces Workspaces { get { return workspaces; } }
    }

    public class Workspaces
    {
        private readonly List<Workspace> items = new List<Workspace> { new Workspace() };
        public Workspace Item(object index) { return items[Convert.ToInt32(index)]; }
    }

    public class Workspace
    {
        public Database OpenDatabase(string name, object options, object readOnly, object connect)
        {
            throw new System.Runtime.InteropServices.COMException("Could not open database '" + name + "': the Access database engine is not available on this machine.", 3051);
        }
        public void Close() { }
    }

    public class Database
    {
        public QueryDef QueryDefs(object index) { throw new InvalidOperationException(); }
        public void Close() { }
    }

    public class QueryDef
    {
        public string SQL { get; set; }
    }
}
