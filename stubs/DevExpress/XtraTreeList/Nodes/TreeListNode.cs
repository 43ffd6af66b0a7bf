// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Nodes.TreeListNode.
using System.Collections.Generic;
using System.Windows.Forms;

namespace DevExpress.XtraTreeList.Nodes
{
    /// <summary>A node of a TreeList: one value per column (by field name), its child nodes, and the TreeView node that shows it.</summary>
    public class TreeListNode
    {
        private readonly Dictionary<string, object> values = new Dictionary<string, object>();
        internal readonly TreeNode ViewNode;

        internal TreeListNode(TreeList treeList, TreeListNode parent)
        {
            TreeList = treeList; ParentNode = parent;
            ViewNode = new TreeNode { Tag = this };
            Nodes = new TreeListNodes(this);
        }
        public TreeList TreeList { get; }
        public TreeListNode ParentNode { get; }
        public TreeListNodes Nodes { get; }
        public object Tag { get; set; }
        public int Level => ParentNode == null ? 0 : ParentNode.Level + 1;
        public bool Expanded { get => ViewNode.IsExpanded; set { if (value) ViewNode.Expand(); else ViewNode.Collapse(); } }

        /// <summary>The value of the column with that field name (or that column object).</summary>
        public object this[object column]
        {
            get => GetValue(column);
            set => SetValue(column, value);
        }
        public object GetValue(object column)
        {
            object v;
            return values.TryGetValue(Key(column), out v) ? v : null;
        }
        public void SetValue(object column, object value)
        {
            values[Key(column)] = value;
            TreeList?.RefreshNodeText(this);
        }
        private string Key(object column)
        {
            var c = column as Columns.TreeListColumn;
            if (c != null) return c.FieldName;
            if (column is int && TreeList != null && (int)column < TreeList.Columns.Count) return TreeList.Columns[(int)column].FieldName;
            return column?.ToString() ?? "";
        }
    }
}
