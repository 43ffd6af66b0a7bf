// Stand-in for the DevExpress library: DevExpress.XtraTreeList.CheckNodeEventArgs.

namespace DevExpress.XtraTreeList
{
    public class CheckNodeEventArgs : NodeEventArgs
    {
        public CheckNodeEventArgs(DevExpress.XtraTreeList.Nodes.TreeListNode node) : base(node) { }
        public bool CanCheck { get; set; } = true;
    }
}
