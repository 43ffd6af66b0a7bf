// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeList.
using System;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using DevExpress.Utils;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList
{
    /// <summary>A tree of nodes with columns; its layout (the columns' order, sorting and widths) is saved as XML.</summary>
    public class TreeList : TreeView
    {
        public TreeListColumnCollection Columns { get; } = new TreeListColumnCollection();

        public TreeList() { Nodes = new TreeListNodes(null); }
        /// <summary>The root nodes (the TreeView shows them; each TreeNode's Tag is its TreeListNode).</summary>
        public new TreeListNodes Nodes { get; }
        public TreeListOptionsBehavior OptionsBehavior { get; } = new TreeListOptionsBehavior();
        public TreeListOptionsMenu OptionsMenu { get; } = new TreeListOptionsMenu();
        public TreeListOptionsPrint OptionsPrint { get; } = new TreeListOptionsPrint();
        public TreeListOptionsSelection OptionsSelection { get; } = new TreeListOptionsSelection();
        public TreeListOptionsView OptionsView { get; } = new TreeListOptionsView();
        public TreeListAppearanceCollection Appearance { get; } = new TreeListAppearanceCollection();
        public DevExpress.XtraGrid.GridControl.RepositoryItemList RepositoryItems { get; } = new DevExpress.XtraGrid.GridControl.RepositoryItemList();
        public TreeListColumn FocusedColumn { get; set; }
        public TreeListNode FocusedNode
        {
            get { return SelectedNode?.Tag as TreeListNode; }
            set { SelectedNode = value?.ViewNode; }
        }
        public event GetCustomNodeCellEditEventHandler CustomNodeCellEdit;
        public event CancelEventHandler ShowingEditor;

        /// <summary>Adds a node with one value per column (in the Columns' order) under parentNode (a root node when Nothing).</summary>
        public TreeListNode AppendNode(object nodeData, TreeListNode parentNode)
        {
            var node = new TreeListNode(this, parentNode);
            var data = nodeData as object[];
            if (data != null)
                for (int i = 0; i < data.Length && i < Columns.Count; i++) node.SetValue(Columns[i], data[i]);
            (parentNode == null ? Nodes : parentNode.Nodes).Add(node);
            (parentNode == null ? base.Nodes : parentNode.ViewNode.Nodes).Add(node.ViewNode);
            RefreshNodeText(node);
            return node;
        }
        public TreeListNode AppendNode(object nodeData, object parentNode) => AppendNode(nodeData, parentNode as TreeListNode);
        public void ClearNodes() { Nodes.Clear(); base.Nodes.Clear(); }
        public void BeginUnboundLoad() { BeginUpdate(); }
        public void EndUnboundLoad() { EndUpdate(); }
        public void BestFitColumns() { }

        /// <summary>A node shows the texts of its visible non-Boolean columns.</summary>
        internal void RefreshNodeText(TreeListNode node)
        {
            node.ViewNode.Text = string.Join("  ", Columns.Where(c => c.Visible && c.UnboundType != Data.UnboundColumnType.Boolean)
                .Select(c => Convert.ToString(node.GetValue(c))).Where(t => !string.IsNullOrEmpty(t)));
        }

        public void SaveLayoutToStream(Stream stream, OptionsLayoutBase options)
        {
            new XDocument(new XElement("XtraSerializer", Columns.Select(c => new XElement("Column",
                new XAttribute("FieldName", c.FieldName ?? ""), new XAttribute("VisibleIndex", c.VisibleIndex),
                new XAttribute("SortIndex", c.SortIndex), new XAttribute("SortOrder", c.SortOrder), new XAttribute("Width", c.Width))))).Save(stream);
        }
    }
}
