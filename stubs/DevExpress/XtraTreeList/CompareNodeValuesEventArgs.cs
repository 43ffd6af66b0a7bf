// Stand-in for the DevExpress library: DevExpress.XtraTreeList.CompareNodeValuesEventArgs.
using System;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList
{
    public class CompareNodeValuesEventArgs : EventArgs
    {
        public CompareNodeValuesEventArgs(TreeListNode node1, TreeListNode node2, object value1, object value2, TreeListColumn column) { Node1 = node1; Node2 = node2; NodeValue1 = value1; NodeValue2 = value2; Column = column; }
        public TreeListNode Node1 { get; }
        public TreeListNode Node2 { get; }
        public object NodeValue1 { get; }
        public object NodeValue2 { get; }
        public TreeListColumn Column { get; }
        public System.Windows.Forms.SortOrder SortOrder { get; set; }
        public int Result { get; set; }
    }
}
