// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Nodes.TreeListNodes.
using System.Collections.ObjectModel;

namespace DevExpress.XtraTreeList.Nodes
{
    /// <summary>The child nodes of a node (or the root nodes of the tree when Owner is Nothing).</summary>
    public class TreeListNodes : Collection<TreeListNode>
    {
        public TreeListNodes(TreeListNode owner) { Owner = owner; }
        public TreeListNode Owner { get; }
        public TreeListNode FirstNode => Count > 0 ? this[0] : null;
        public TreeListNode LastNode => Count > 0 ? this[Count - 1] : null;
    }
}
