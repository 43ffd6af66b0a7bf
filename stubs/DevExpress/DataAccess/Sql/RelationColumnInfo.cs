// Stand-in for the DevExpress library: DevExpress.DataAccess.Sql.RelationColumnInfo.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.DataAccess.Sql
{
    public class RelationColumnInfo
    {
        public RelationColumnInfo() { }
        public RelationColumnInfo(string parentKeyColumn, string nestedKeyColumn) { ParentKeyColumn = parentKeyColumn; NestedKeyColumn = nestedKeyColumn; }
        public string ParentKeyColumn { get; set; }
        public string NestedKeyColumn { get; set; }
    }
}
