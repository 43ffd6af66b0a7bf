// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Nodes.TreeListNode.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraTreeList.Columns;

namespace DevExpress.XtraTreeList.Nodes
{
    /// <summary>A node of a TreeList: one value per column (by index, field name or column), its child nodes and a tag.
    /// It is shown by a WinForms TreeNode of the TreeView underneath.</summary>
    public class TreeListNode
    {
        /// <summary>Removes the node with its children from its tree.</summary>
        public void Remove() { TreeList?.DeleteNode(this); }
        public void CollapseAll() { View.Collapse(false); }
        readonly List<object> values = new List<object>();
        bool hasChildren;
        internal readonly TreeNode View;

        public TreeListNode(int id, TreeListNodes owner)
        {
            Id = id;
            TreeList = owner?.TreeList;
            Nodes = new TreeListNodes(TreeList, this);
            View = new TreeNode { Tag = this };
        }

        public int Id { get; }
        public TreeList TreeList { get; internal set; }
        public TreeListNodes Nodes { get; }
        public TreeListNode ParentNode { get; internal set; }
        public TreeListNodes OwnerNodes { get { return ParentNode == null ? TreeList?.Nodes : ParentNode.Nodes; } }
        public object Tag { get; set; }
        public int ImageIndex { get; set; } = -1;
        public int SelectImageIndex { get; set; } = -1;
        public int Level { get { return ParentNode == null ? 0 : ParentNode.Level + 1; } }
        public bool HasChildren { get { return hasChildren || Nodes.Count > 0; } set { hasChildren = value; } }
        /// <summary>
        /// Setting Visible to false does not hide the node in this stub, unlike DevExpress, which
        /// hides it.
        /// </summary>
        public bool Visible { get; set; } = true;
        public bool Checked { get { return View.Checked; } set { View.Checked = value; } }
        /// <summary>
        /// No indeterminate state is kept here: setting Indeterminate checks the node and reading
        /// then gives Checked, unlike DevExpress, where a node can hold the indeterminate state.
        /// </summary>
        public CheckState CheckState { get { return Checked ? CheckState.Checked : CheckState.Unchecked; } set { Checked = value != CheckState.Unchecked; } }

        public bool Expanded
        {
            get { return View.IsExpanded; }
            set { if (value) View.Expand(); else View.Collapse(); }
        }
        public void ExpandAll() { View.ExpandAll(); }
        /// <summary>The node images are not drawn by the stand-in; the indexes are kept.</summary>

        public bool Selected
        {
            get { return TreeList != null && TreeList.Selection.Contains(this); }
            set { if (TreeList == null) return; if (value) TreeList.Selection.Add(this); else TreeList.Selection.Remove(this); }
        }
        public bool Focused { get { return TreeList != null && TreeList.FocusedNode == this; } }

        public TreeListNode FirstNode { get { return Nodes.FirstNode; } }
        public TreeListNode LastNode { get { return Nodes.LastNode; } }
        public TreeListNode NextNode { get { var o = OwnerNodes; int i = o == null ? -1 : o.IndexOf(this); return i >= 0 && i + 1 < o.Count ? o[i + 1] : null; } }
        public TreeListNode PrevNode { get { var o = OwnerNodes; int i = o == null ? -1 : o.IndexOf(this); return i > 0 ? o[i - 1] : null; } }

        /// <summary>The value of a column given by its index, field name, name or the column itself.</summary>
        public object this[object columnId] { get { return GetValue(columnId); } set { SetValue(columnId, value); } }

        /// <summary>The record of a bound tree list (DataSource) the node shows.</summary>
        internal object DataRecord;
        internal static object RecordValue(object record, string field)
        {
            if (record == null || string.IsNullOrEmpty(field)) return null;
            var p = System.ComponentModel.TypeDescriptor.GetProperties(record)[field];
            return p == null ? null : p.GetValue(record);
        }
        public object GetValue(object columnId)
        {
            int i = ColumnIndex(columnId);
            if (i < 0 && DataRecord != null && columnId is string field) return RecordValue(DataRecord, field);
            return i >= 0 && i < values.Count ? values[i] : null;
        }
        public void SetValue(object columnId, object value)
        {
            int i = ColumnIndex(columnId);
            if (i < 0) return;
            while (values.Count <= i) values.Add(null);
            object old = values[i];
            values[i] = value;
            UpdateView();
            if (TreeList != null && !Equals(old, value)) TreeList.RaiseCellValueChanged(this, i, value);
        }
        /// <summary>
        /// The raw value goes through Convert.ToString here, with no column format or editor
        /// applied, unlike DevExpress, which formats the text through the column's settings.
        /// </summary>
        public string GetDisplayText(object columnId) { return System.Convert.ToString(GetValue(columnId)); }

        internal void SetData(object nodeData)
        {
            values.Clear();
            if (nodeData is System.Data.DataRow row) values.AddRange(row.ItemArray);
            else if (nodeData is object[] arr) values.AddRange(arr);
            else if (nodeData != null) values.Add(nodeData);
        }

        int ColumnIndex(object columnId)
        {
            if (columnId == null) return -1;
            if (columnId is TreeListColumn col) return TreeList == null ? -1 : TreeList.Columns.IndexOf(col);
            if (columnId is string name) return TreeList == null ? -1 : TreeList.Columns.IndexOf(TreeList.Columns[name]);
            return System.Convert.ToInt32(columnId);
        }

        /// <summary>The TreeNode shows the values of the visible columns in their order; NodeCellStyle sets its font and colours.</summary>
        internal void UpdateView()
        {
            if (TreeList == null) return;
            var parts = new List<string>();
            TreeListColumn first = null;
            foreach (var c in TreeList.VisibleColumns)
            {
                if (first == null) first = c;
                parts.Add(GetDisplayText(c));
            }
            if (parts.Count == 0 && values.Count > 0) parts.Add(GetDisplayText(0));
            View.Text = string.Join("   ", parts);
            var style = TreeList.RaiseNodeCellStyle(this, first);
            if (style != null)
            {
                View.NodeFont = style.Font;
                View.ForeColor = style.ForeColor;
                if (!Selected) View.BackColor = style.BackColor;
            }
        }
    }
}
