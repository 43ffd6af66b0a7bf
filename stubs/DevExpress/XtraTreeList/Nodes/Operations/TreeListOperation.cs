// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Nodes.Operations.TreeListOperation.
namespace DevExpress.XtraTreeList.Nodes.Operations
{
    /// <summary>An operation run on tree list nodes, one node at a time.</summary>
    public abstract class TreeListOperation
    {
        public abstract void Execute(TreeListNode node);
        public virtual bool NeedsVisitChildren(TreeListNode node) { return true; }
    }
}
