// Stand-in for the DevExpress library: DevExpress.XtraTreeList.BeforeExpandEventArgs.
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList
{
    /// <summary>Raised before a node expands; CanExpand = False keeps it collapsed.</summary>
    public class BeforeExpandEventArgs : NodeEventArgs
    {
        public BeforeExpandEventArgs(TreeListNode node) : base(node) { }
        public bool CanExpand { get; set; } = true;
    }
}
