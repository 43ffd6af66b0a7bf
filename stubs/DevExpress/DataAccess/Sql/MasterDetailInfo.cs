// Stand-in for the DevExpress library: DevExpress.DataAccess.Sql.MasterDetailInfo.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.DataAccess.Sql
{
    public class MasterDetailInfo
    {
        public MasterDetailInfo() { }
        public MasterDetailInfo(string masterQueryName, string detailQueryName) { MasterQueryName = masterQueryName; DetailQueryName = detailQueryName; }
        public string MasterQueryName { get; set; }
        public string DetailQueryName { get; set; }
        public string Name { get; set; }
        public List<RelationColumnInfo> KeyColumns { get; } = new List<RelationColumnInfo>();
    }
}
