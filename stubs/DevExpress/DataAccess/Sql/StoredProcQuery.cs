// Stand-in for the DevExpress library: DevExpress.DataAccess.Sql.StoredProcQuery.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.DataAccess.Sql
{
    public class StoredProcQuery : SqlQuery
    {
        public StoredProcQuery() { }
        public StoredProcQuery(string name, string storedProcName) { Name = name; StoredProcName = storedProcName; }
        public string StoredProcName { get; set; }
    }
}
