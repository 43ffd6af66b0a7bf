// Stand-in for the DevExpress library: DevExpress.XtraTreeList.CalcNodeDragImageIndexEventArgs.
using System;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList
{
    public class CalcNodeDragImageIndexEventArgs : EventArgs
    {
        public CalcNodeDragImageIndexEventArgs(TreeListNode node) { Node = node; }
        public TreeListNode Node { get; }
        public int ImageIndex { get; set; } = -1;
    }
}
