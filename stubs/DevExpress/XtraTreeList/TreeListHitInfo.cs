// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListHitInfo.
using System;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList
{
    public class TreeListHitInfo
    {
        public TreeListNode Node { get; set; }
        public TreeListColumn Column { get; set; }
        public HitInfoType HitInfoType { get; set; } = HitInfoType.None;
        public bool InRow { get { return Node != null; } }
        public bool InRowCell { get { return Node != null && Column != null; } }
    }
}
