// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Nodes.TreeListNodes.
using System.Collections;
using System.Collections.Generic;

namespace DevExpress.XtraTreeList.Nodes
{
    /// <summary>The child nodes of a node (or the root nodes of a TreeList), in their order.</summary>
    public class TreeListNodes : IEnumerable<TreeListNode>
    {
        internal readonly List<TreeListNode> List = new List<TreeListNode>();

        public TreeListNodes(TreeList treeList, TreeListNode parentNode = null) { TreeList = treeList; ParentNode = parentNode; }

        public TreeList TreeList { get; }
        public TreeListNode ParentNode { get; }
        public int Count { get { return List.Count; } }
        public TreeListNode this[int index] { get { return List[index]; } }
        public TreeListNode FirstNode { get { return List.Count > 0 ? List[0] : null; } }
        public TreeListNode LastNode { get { return List.Count > 0 ? List[List.Count - 1] : null; } }
        public int IndexOf(TreeListNode node) { return List.IndexOf(node); }
        public bool Contains(TreeListNode node) { return List.Contains(node); }

        public TreeListNode Add(object nodeData) { return TreeList.AppendNode(nodeData, ParentNode); }
        public void Remove(TreeListNode node) { if (node != null && List.Contains(node)) TreeList.DeleteNode(node); }
        public void Clear() { for (int i = List.Count - 1; i >= 0; i--) TreeList.DeleteNode(List[i]); }

        public IEnumerator<TreeListNode> GetEnumerator() { return List.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return List.GetEnumerator(); }
    }
}
