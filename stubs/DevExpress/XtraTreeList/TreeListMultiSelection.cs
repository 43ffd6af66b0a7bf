// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListMultiSelection.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList
{
    /// <summary>The selected nodes of a TreeList in the order they were selected; selected nodes are drawn highlighted.</summary>
    public class TreeListMultiSelection : IEnumerable<TreeListNode>
    {
        readonly List<TreeListNode> list = new List<TreeListNode>();
        readonly TreeList owner;

        public TreeListMultiSelection(TreeList owner) { this.owner = owner; }

        public int Count { get { return list.Count; } }
        public TreeListNode this[int index] { get { return list[index]; } }
        public bool Contains(TreeListNode node) { return list.Contains(node); }

        public void Add(TreeListNode node)
        {
            if (node == null || list.Contains(node)) return;
            if (!owner.OptionsSelection.MultiSelect) Unmark();
            list.Add(node);
            Mark(node, true);
            owner.RaiseSelectionChanged();
        }
        public void Remove(TreeListNode node)
        {
            if (!list.Remove(node)) return;
            Mark(node, false);
            owner.RaiseSelectionChanged();
        }
        public void Clear()
        {
            if (list.Count == 0) return;
            Unmark();
            owner.RaiseSelectionChanged();
        }
        /// <summary>Selects the one node given (none for Nothing).</summary>
        public void Set(TreeListNode node)
        {
            Unmark();
            if (node != null) { list.Add(node); Mark(node, true); }
            owner.RaiseSelectionChanged();
        }
        internal void Forget(TreeListNode node) { if (list.Remove(node)) owner.RaiseSelectionChanged(); }

        void Unmark() { foreach (var n in list) Mark(n, false); list.Clear(); }
        static void Mark(TreeListNode node, bool selected)
        {
            // Selection is shown here by recoloring the node's view; the library paints selected
            // nodes through its appearance settings instead.
            node.View.BackColor = selected ? SystemColors.Highlight : Color.Empty;
            node.View.ForeColor = selected ? SystemColors.HighlightText : Color.Empty;
        }

        public IEnumerator<TreeListNode> GetEnumerator() { return list.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return list.GetEnumerator(); }
    }
}
