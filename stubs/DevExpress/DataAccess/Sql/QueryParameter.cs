// Stand-in for the DevExpress library: DevExpress.DataAccess.Sql.QueryParameter.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.DataAccess.Sql
{
    public class QueryParameter
    {
        public QueryParameter() { }
        public QueryParameter(string name, Type type, object value) { Name = name; Type = type; Value = value; }
        public string Name { get; set; }
        public Type Type { get; set; }
        public object Value { get; set; }
        public string ValueInfo { get { return Value == null ? null : Value.ToString(); } set { Value = value; } }
    }
}
