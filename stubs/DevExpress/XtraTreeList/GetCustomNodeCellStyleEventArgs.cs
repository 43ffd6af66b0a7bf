// Stand-in for the DevExpress library: DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs.
using System;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList
{
    public class GetCustomNodeCellStyleEventArgs : EventArgs
    {
        public GetCustomNodeCellStyleEventArgs(TreeListColumn column, TreeListNode node, DevExpress.Utils.AppearanceObject appearance) { Column = column; Node = node; Appearance = appearance; }
        public TreeListColumn Column { get; }
        public TreeListNode Node { get; }
        public DevExpress.Utils.AppearanceObject Appearance { get; }
    }
}
