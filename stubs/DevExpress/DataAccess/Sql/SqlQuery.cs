// Stand-in for the DevExpress library: DevExpress.DataAccess.Sql.SqlQuery.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.DataAccess.Sql
{
    public abstract class SqlQuery
    {
        public string Name { get; set; }
        public string MetaSerializable { get; set; }
        public ParameterList Parameters { get; } = new ParameterList();
        public class ParameterList : List<QueryParameter> { public void AddRange(QueryParameter[] items) { base.AddRange(items); } }
    }
}
