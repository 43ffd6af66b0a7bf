// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeList.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using DevExpress.Utils;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList
{
    /// <summary>A tree of nodes with one value per column, over a WinForms TreeView that shows each node's visible values.
    /// It keeps the focused node and a selection of several nodes, starts a drag of the focused node (data: the TreeListNode)
    /// and raises the node events from the TreeView's events. Its layout (the columns' order, sorting and widths) is saved as XML.</summary>
    public class TreeList : TreeView, ISupportInitialize
    {
        /// <summary>The menu manager of the editors (kept).</summary>
        public object MenuManager { get; set; }
        public ShowButtonModeEnum ShowButtonMode { get; set; }
        /// <summary>Sets the focused node's value in the focused column.</summary>
        public void SetFocusedValue(object value) { if (focusedNode != null && FocusedColumn != null) focusedNode[FocusedColumn] = value; }
        /// <summary>Expands the node's parents and scrolls it into view.</summary>
        public void MakeNodeVisible(TreeListNode node) { if (node == null) return; for (var p = node.ParentNode; p != null; p = p.ParentNode) p.Expanded = true; node.View.EnsureVisible(); }
        /// <summary>Ends editing of a node's text; a cell's value is taken when it is set.</summary>
        public void CloseEditor() { if (SelectedNode != null && SelectedNode.IsEditing) SelectedNode.EndEdit(false); }
        /// <summary>Ends editing of a node's text without taking it.</summary>
        public void HideEditor() { if (SelectedNode != null && SelectedNode.IsEditing) SelectedNode.EndEdit(true); }
        /// <summary>Checks or unchecks the node, and with checkChildren its children too.</summary>
        public void SetNodeCheckState(TreeListNode node, CheckState state, bool checkChildren)
        {
            if (node == null) return;
            node.CheckState = state;
            if (checkChildren) foreach (var n in node.Nodes) SetNodeCheckState(n, state, true);
        }
        /// <summary>Opens the focused node's text for editing where the tree allows label editing.</summary>
        public void ShowEditor() { if (LabelEdit) SelectedNode?.BeginEdit(); }
        int nextId, topVisibleNodeIndex;
        TreeListNode focusedNode;
        bool syncing;

        public TreeList()
        {
            Columns = new TreeListColumnCollection(this);
            Nodes = new TreeListNodes(this);
            Selection = new TreeListMultiSelection(this);
            OptionsView = new TreeListOptionsView { Owner = this };
            HideSelection = false;
        }

        public TreeListColumnCollection Columns { get; }
        public new TreeListNodes Nodes { get; }
        public TreeListMultiSelection Selection { get; }
        public DevExpress.XtraGrid.GridControl.RepositoryItemList RepositoryItems { get; } = new DevExpress.XtraGrid.GridControl.RepositoryItemList();
        public TreeListOptionsBehavior OptionsBehavior { get; } = new TreeListOptionsBehavior();
        public TreeListOptionsDragAndDrop OptionsDragAndDrop { get; } = new TreeListOptionsDragAndDrop();
        public TreeListOptionsFilter OptionsFilter { get; } = new TreeListOptionsFilter();
        public TreeListOptionsFind OptionsFind { get; } = new TreeListOptionsFind();
        public TreeListOptionsMenu OptionsMenu { get; } = new TreeListOptionsMenu();
        public TreeListOptionsSelection OptionsSelection { get; } = new TreeListOptionsSelection();
        public TreeListOptionsView OptionsView { get; }
        public TreeListOptionsCustomization OptionsCustomization { get; } = new TreeListOptionsCustomization();
        public TreeListOptionsLayout OptionsLayout { get; } = new TreeListOptionsLayout();
        public int MinWidth { get; set; }
        public TreeListAppearanceCollection Appearance { get; } = new TreeListAppearanceCollection();
        public TreeListOptionsPrint OptionsPrint { get; } = new TreeListOptionsPrint();
        public int TreeLevelWidth { get; set; } = 18;
        public int FixedLineWidth { get; set; } = 2;
        public TreeListOptionsClipboard OptionsClipboard { get; } = new TreeListOptionsClipboard();
        public string KeyFieldName { get; set; } = "";
        public string ParentFieldName { get; set; } = "";

        public event EventHandler<FocusedNodeChangedEventArgs> FocusedNodeChanged;
        public event EventHandler SelectionChanged;
        public event EventHandler<GetCustomNodeCellStyleEventArgs> NodeCellStyle;
        public event EventHandler<GetCustomNodeCellEditEventArgs> CustomNodeCellEdit;
        public event EventHandler<CompareNodeValuesEventArgs> CompareNodeValues;
        public event EventHandler<CalcNodeDragImageIndexEventArgs> CalcNodeDragImageIndex;
        public event EventHandler<BeforeDropNodeEventArgs> BeforeDropNode;
        public event EventHandler<CellValueChangedEventArgs> CellValueChanged;
        public event CancelEventHandler ShowingEditor;
        /// <summary>A double click lets the mouse go before its handlers run: the press holds it (under X11 for the whole
        /// screen), and a handler that waits for another program's window would leave that window without input.</summary>
        protected override void OnDoubleClick(EventArgs e)
        {
            Capture = false;
            base.OnDoubleClick(e);
        }
        /// <summary>A right click opens the node menu (or an empty user menu off the nodes) once PopupMenuShowing has filled it.</summary>
        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button != MouseButtons.Right || PopupMenuShowing == null) return;
            var node = CalcHitInfo(e.Location).Node;
            var a = new PopupMenuShowingEventArgs(node != null ? new DevExpress.XtraTreeList.Menu.TreeListNodeMenu(this, node) : new DevExpress.XtraTreeList.Menu.TreeListMenu(this), e.Location);
            PopupMenuShowing(this, a);
            if (a.Allow && a.Menu != null) a.Menu.ShowPopup(this, e.Location);
        }

        /// <summary>The columns shown, in their VisibleIndex order.</summary>
        public IEnumerable<TreeListColumn> VisibleColumns { get { return Columns.Where(c => c.VisibleIndex >= 0).OrderBy(c => c.VisibleIndex); } }

        object dataSource;
        /// <summary>A list of records: one node a record, under the node whose KeyFieldName value is the record's ParentFieldName value (else at the root).</summary>
        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                Nodes.Clear();
                if (!(value is System.Collections.IEnumerable list)) return;
                var byKey = new Dictionary<object, TreeListNode>();
                foreach (object rec in list)
                {
                    object parentKey = TreeListNode.RecordValue(rec, ParentFieldName);
                    TreeListNode parent;
                    if (parentKey == null || !byKey.TryGetValue(parentKey, out parent)) parent = null;
                    var node = AppendNode(Columns.Select(c => TreeListNode.RecordValue(rec, c.FieldName)).ToArray(), parent);
                    node.DataRecord = rec;
                    object key = TreeListNode.RecordValue(rec, KeyFieldName);
                    if (key != null && !byKey.ContainsKey(key)) byKey.Add(key, node);
                }
            }
        }
        /// <summary>The ParentFieldName value of top-level records (records whose parent is not found are top-level too).</summary>
        public object RootValue { get; set; }
        /// <summary>The record of the data source that the node shows (null for an unbound node).</summary>
        public object GetDataRecordByNode(TreeListNode node) { return node?.DataRecord; }
        public void BeginInit() { }
        public void EndInit() { RefreshNodes(); }
        public void BeginUnboundLoad() { BeginUpdate(); }
        public void EndUnboundLoad() { EndUpdate(); }
        public void RefreshDataSource() { RefreshNodes(); }
        public void ClearNodes() { Nodes.Clear(); }
        /// <summary>The checked nodes, at every level.</summary>
        public List<TreeListNode> GetAllCheckedNodes() { return AllNodes().Where(n => n.Checked).ToList(); }
        /// <summary>All nodes, depth first.</summary>
        public List<TreeListNode> GetNodeList() { return AllNodes().ToList(); }
        public void UncheckAll() { foreach (var n in AllNodes()) n.Checked = false; }
        public void BestFitColumns() { foreach (var c in Columns) c.BestFit(); }
        public void ExpandAll() { base.ExpandAll(); }
        /// <summary>Expands the nodes above the given level (0: none; 1: the root nodes).</summary>
        public void ExpandToLevel(int level) { foreach (var n in AllNodes()) if (n.Level < level) n.Expanded = true; }

        /// <summary>Adds a node with the values of nodeData (an array: one value a column) under parentNode (Nothing: at the root).</summary>
        public TreeListNode AppendNode(object nodeData, TreeListNode parentNode)
        {
            var owner = parentNode == null ? Nodes : parentNode.Nodes;
            var node = new TreeListNode(nextId++, owner) { ParentNode = parentNode };
            node.SetData(nodeData);
            owner.List.Add(node);
            (parentNode == null ? base.Nodes : parentNode.View.Nodes).Add(node.View);
            node.UpdateView();
            // The first node takes the focus as it is added, before the caller has filled it: no Before/AfterFocusNode for
            // that, only FocusedNodeChanged (the new focus).
            if (focusedNode == null)
            {
                focusedNode = node; syncing = true; try { SelectedNode = node.View; } finally { syncing = false; }
                if (!Selection.Contains(node)) Selection.Set(node);
                FocusedNodeChanged?.Invoke(this, new FocusedNodeChangedEventArgs(null, node));
            }
            return node;
        }
        /// <summary>Adds a node as AppendNode(nodeData, parentNode) and gives it the tag.</summary>
        public TreeListNode AppendNode(object nodeData, TreeListNode parentNode, object tag) { var n = AppendNode(nodeData, parentNode); n.Tag = tag; return n; }
        /// <summary>Adds a node as AppendNode(nodeData, parentNode) with the check state.</summary>
        public TreeListNode AppendNode(object nodeData, TreeListNode parentNode, CheckState checkState) { var n = AppendNode(nodeData, parentNode); n.CheckState = checkState; return n; }
        /// <summary>The nodes that match, depth first.</summary>
        public TreeListNode[] FindNodes(Predicate<TreeListNode> match) { return AllNodes().Where(n => match(n)).ToArray(); }
        /// <summary>Focuses the node, expanding the nodes above it.</summary>
        public void SetFocusedNode(TreeListNode node) { for (var p = node?.ParentNode; p != null; p = p.ParentNode) p.Expanded = true; FocusedNode = node; }
        /// <summary>Adds a node under the node with the id parentNodeId (-1: at the root).</summary>
        public TreeListNode AppendNode(object nodeData, int parentNodeId) { return AppendNode(nodeData, FindNodeByID(parentNodeId)); }
        /// <summary>The text of the find panel; kept, the tree shows all nodes.</summary>
        public string FindFilterText { get; set; } = "";
        /// <summary>Column filters are not kept by this tree, so there is none to clear.</summary>
        public void ClearColumnsFilter() { }

        public TreeListNode FindNodeByID(int id) { return AllNodes().FirstOrDefault(n => n.Id == id); }

        /// <summary>Removes the node with its children; the focus moves to the next node, else the previous, else the parent.</summary>
        public void DeleteNode(TreeListNode node)
        {
            if (node == null || node.TreeList != this) return;
            var owner = node.OwnerNodes;
            int i = owner.IndexOf(node);
            if (i < 0) return;
            bool hadFocus = focusedNode != null && (focusedNode == node || IsBelow(focusedNode, node));
            TreeListNode next = i + 1 < owner.Count ? owner[i + 1] : i > 0 ? owner[i - 1] : node.ParentNode;
            foreach (var n in Flatten(node).ToList()) Selection.Forget(n);
            owner.List.RemoveAt(i);
            node.View.Remove();
            if (hadFocus) { focusedNode = null; FocusedNode = next; }
        }

        public int GetNodeIndex(TreeListNode node) { return node == null || node.OwnerNodes == null ? -1 : node.OwnerNodes.IndexOf(node); }

        /// <summary>Moves the node to the index among its siblings (past the end: the last place).</summary>
        public void SetNodeIndex(TreeListNode node, int index)
        {
            if (node == null) return;
            var owner = node.OwnerNodes;
            int i = owner.IndexOf(node);
            if (i < 0) return;
            owner.List.RemoveAt(i);
            index = Math.Max(0, Math.Min(index, owner.List.Count));
            owner.List.Insert(index, node);
            var viewNodes = node.ParentNode == null ? base.Nodes : node.ParentNode.View.Nodes;
            syncing = true;
            try { node.View.Remove(); viewNodes.Insert(index, node.View); if (focusedNode == node) SelectedNode = node.View; }
            finally { syncing = false; }
        }

        public TreeListNode FocusedNode
        {
            get { return focusedNode; }
            set
            {
                if (value == focusedNode) return;
                var old = focusedNode;
                var before = new BeforeFocusNodeEventArgs(old, value);
                BeforeFocusNode?.Invoke(this, before);
                if (!before.CanFocus) return;
                focusedNode = value;
                syncing = true;
                try { SelectedNode = value?.View; }
                finally { syncing = false; }
                if (value != null && !Selection.Contains(value)) Selection.Set(value);
                FocusedNodeChanged?.Invoke(this, new FocusedNodeChangedEventArgs(old, value));
                AfterFocusNode?.Invoke(this, new NodeEventArgs(value));
            }
        }
        /// <summary>Raised before the focus moves to another node; CanFocus False keeps it where it is.</summary>
        public event EventHandler<BeforeFocusNodeEventArgs> BeforeFocusNode;
        /// <summary>Raised after the focus moved to another node.</summary>
        public event EventHandler<NodeEventArgs> AfterFocusNode;
        public TreeListColumn FocusedColumn { get; set; }

        public void MoveFirst() { FocusedNode = Nodes.FirstNode; }
        public void MoveLast()
        {
            var n = Nodes.LastNode;
            while (n != null && n.Expanded && n.Nodes.Count > 0) n = n.Nodes.LastNode;
            FocusedNode = n;
        }
        public void MoveNext() { var l = VisibleNodes(); int i = l.IndexOf(focusedNode); if (i + 1 < l.Count) FocusedNode = l[i + 1]; }
        public void MovePrev() { var l = VisibleNodes(); int i = l.IndexOf(focusedNode); if (i > 0) FocusedNode = l[i - 1]; }

        /// <summary>Index of the first node shown among the expanded nodes; setting it scrolls that node to the top.</summary>
        public int TopVisibleNodeIndex
        {
            get { return topVisibleNodeIndex; }
            set
            {
                topVisibleNodeIndex = value;
                var l = VisibleNodes();
                if (value >= 0 && value < l.Count && IsHandleCreated) TopNode = l[value].View;
            }
        }

        public TreeListHitInfo CalcHitInfo(Point pt)
        {
            var view = GetNodeAt(pt);
            var info = new TreeListHitInfo { Node = view?.Tag as TreeListNode };
            if (info.Node != null)
            {
                int x = pt.X;
                foreach (var c in VisibleColumns) { if (x < c.Width) { info.Column = c; break; } x -= c.Width; }
                info.HitInfoType = info.Column != null ? HitInfoType.Cell : HitInfoType.Row;
            }
            return info;
        }

        public void SaveLayoutToStream(Stream stream, OptionsLayoutBase options)
        {
            new XDocument(new XElement("XtraSerializer", Columns.Select(c => new XElement("Column",
                new XAttribute("FieldName", c.FieldName ?? ""), new XAttribute("VisibleIndex", c.VisibleIndex),
                new XAttribute("SortIndex", c.SortIndex), new XAttribute("SortOrder", c.SortOrder), new XAttribute("Width", c.Width))))).Save(stream);
        }

        /// <summary>Shows the values again after columns were added, hidden or moved.</summary>
        public void RefreshNodes() { foreach (var n in AllNodes()) n.UpdateView(); }

        internal IEnumerable<TreeListNode> AllNodes() { return Nodes.SelectMany(Flatten); }
        static IEnumerable<TreeListNode> Flatten(TreeListNode n) { return new[] { n }.Concat(n.Nodes.SelectMany(Flatten)); }
        static bool IsBelow(TreeListNode n, TreeListNode ancestor) { for (var p = n.ParentNode; p != null; p = p.ParentNode) if (p == ancestor) return true; return false; }
        List<TreeListNode> VisibleNodes()
        {
            var l = new List<TreeListNode>();
            void Walk(TreeListNodes ns) { foreach (var n in ns) { l.Add(n); if (n.Expanded) Walk(n.Nodes); } }
            Walk(Nodes);
            return l;
        }

        internal void RaiseSelectionChanged() { SelectionChanged?.Invoke(this, EventArgs.Empty); }
        internal void RaiseCellValueChanged(TreeListNode node, int columnIndex, object value)
        {
            CellValueChanged?.Invoke(this, new CellValueChangedEventArgs(columnIndex < Columns.Count ? Columns[columnIndex] : null, node, value));
        }
        internal AppearanceObject RaiseNodeCellStyle(TreeListNode node, TreeListColumn column)
        {
            if (NodeCellStyle == null) return null;
            var e = new GetCustomNodeCellStyleEventArgs(column, node, new AppearanceObject { Font = Font });
            NodeCellStyle(this, e);
            return e.Appearance;
        }
        DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit boolEdit;
        /// <summary>The editor for a cell: the column's (a check edit for a Boolean column without one), or what CustomNodeCellEdit chooses.</summary>
        public DevExpress.XtraEditors.Repository.RepositoryItem GetNodeCellEdit(TreeListNode node, TreeListColumn column)
        {
            var edit = column?.ColumnEdit ?? (column?.UnboundDataType == typeof(bool) ? boolEdit ?? (boolEdit = new DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()) : null);
            var e = new GetCustomNodeCellEditEventArgs(column, node, edit);
            CustomNodeCellEdit?.Invoke(this, e);
            return e.RepositoryItem;
        }
        /// <summary>Compares two nodes' values of a column; CompareNodeValues may give the result.</summary>
        public int CompareNodes(TreeListNode node1, TreeListNode node2, TreeListColumn column)
        {
            var v1 = node1[column]; var v2 = node2[column];
            var e = new CompareNodeValuesEventArgs(node1, node2, v1, v2, column) { Result = Comparer<object>.Default.Compare(v1 is DBNull ? null : v1, v2 is DBNull ? null : v2) };
            CompareNodeValues?.Invoke(this, e);
            return e.Result;
        }
        /// <summary>Whether an editor may open in the focused cell (ShowingEditor may refuse).</summary>
        public bool CanShowEditor()
        {
            if (!OptionsBehavior.Editable) return false;
            var e = new CancelEventArgs();
            ShowingEditor?.Invoke(this, e);
            return !e.Cancel;
        }

        public event EventHandler<NodeEventArgs> AfterCheckNode;
        public event EventHandler<CheckNodeEventArgs> BeforeCheckNode;
        public new event EventHandler<BeforeExpandEventArgs> BeforeExpand;
        /// <summary>Cell drawing, editing-time editors and the context menu are not rebuilt; handlers are kept.</summary>
        public event EventHandler<CellValueChangedEventArgs> CellValueChanging;
        public event EventHandler<CustomDrawNodeCellEventArgs> CustomDrawNodeCell;
        public event EventHandler<GetCustomNodeCellEditEventArgs> CustomNodeCellEditForEditing;
        public event EventHandler<PopupMenuShowingEventArgs> PopupMenuShowing;
        /// <summary>The nodes show check boxes (a click on one or Space toggles it) as the view options say.</summary>
        internal void UpdateCheckBoxes() { CheckBoxes = OptionsView.ShowCheckBoxes || OptionsView.CheckBoxStyle != DefaultNodeCheckBoxStyle.Default; }
        /// <summary>Before/AfterCheckNode come from the user's check (mouse, keyboard), not from Checked set in code; with
        /// recursive checking the user's check goes to the node's children too.</summary>
        protected override void OnAfterCheck(TreeViewEventArgs e)
        {
            base.OnAfterCheck(e);
            if (e.Action == TreeViewAction.Unknown || !(e.Node?.Tag is TreeListNode n)) return;
            if (OptionsBehavior.AllowRecursiveNodeChecking) foreach (var child in Flatten(n).Skip(1)) child.Checked = n.Checked;
            foreach (var node in Flatten(n)) node.UpdateView();
            AfterCheckNode?.Invoke(this, new NodeEventArgs(n));
        }
        protected override void OnBeforeCheck(TreeViewCancelEventArgs e)
        {
            base.OnBeforeCheck(e);
            if (e.Action == TreeViewAction.Unknown || !(e.Node?.Tag is TreeListNode n) || BeforeCheckNode == null) return;
            var a = new CheckNodeEventArgs(n); BeforeCheckNode(this, a); if (!a.CanCheck) e.Cancel = true;
        }
        protected override void OnBeforeExpand(TreeViewCancelEventArgs e)
        {
            base.OnBeforeExpand(e);
            if (!(e.Node?.Tag is TreeListNode n) || BeforeExpand == null) return;
            var a = new BeforeExpandEventArgs(n); BeforeExpand(this, a); if (!a.CanExpand) e.Cancel = true;
        }
        protected override void OnAfterSelect(TreeViewEventArgs e)
        {
            base.OnAfterSelect(e);
            if (syncing || !(e.Node?.Tag is TreeListNode node)) return;
            bool add = OptionsSelection.MultiSelect && (ModifierKeys & Keys.Control) != 0;
            if (add) { if (node.Selected) Selection.Remove(node); else Selection.Add(node); }
            else Selection.Set(node);
            var old = focusedNode;
            focusedNode = node;
            if (old == node) return;
            FocusedNodeChanged?.Invoke(this, new FocusedNodeChangedEventArgs(old, node));
            if (e.Action != TreeViewAction.Unknown) AfterFocusNode?.Invoke(this, new NodeEventArgs(node));
        }
        /// <summary>A node picked by the user (mouse, keys) takes the focus as FocusedNode does: BeforeFocusNode may refuse it.</summary>
        protected override void OnBeforeSelect(TreeViewCancelEventArgs e)
        {
            base.OnBeforeSelect(e);
            if (syncing || e.Cancel || e.Action == TreeViewAction.Unknown || !(e.Node?.Tag is TreeListNode node) || node == focusedNode || BeforeFocusNode == null) return;
            var before = new BeforeFocusNodeEventArgs(focusedNode, node);
            BeforeFocusNode(this, before);
            if (!before.CanFocus) e.Cancel = true;
        }

        DevExpress.XtraEditors.CheckEdit checkEditor;
        DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit checkItem;

        /// <summary>A click on a cell whose editor is a check edit toggles it in place, through a check editor hosted in the
        /// tree (the sender of the item's EditValueChanging and CheckedChanged), if ShowingEditor allows; the cell takes its state.</summary>
        /// <summary>A click on a node's row.</summary>
        public event EventHandler<RowClickEventArgs> RowClick;
        protected override void OnNodeMouseClick(TreeNodeMouseClickEventArgs e)
        {
            base.OnNodeMouseClick(e);
            if (e.Node?.Tag is TreeListNode clicked) RowClick?.Invoke(this, new RowClickEventArgs(e, clicked));
            var hit = CalcHitInfo(e.Location);
            if (e.Button != MouseButtons.Left || hit.Node == null || hit.Column == null) return;
            FocusedNode = hit.Node;
            FocusedColumn = hit.Column;
            ToggleCheckCell(hit.Node, hit.Column);
        }
        /// <summary>Toggles a check cell of the focused node as a click on it does.</summary>
        public void ToggleCheckCell(TreeListNode node, TreeListColumn column)
        {
            var item = GetNodeCellEdit(node, column) as DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit;
            if (item == null || column.OptionsColumn.ReadOnly || !column.OptionsColumn.AllowEdit || !CanShowEditor()) return;
            if (checkEditor == null)
            {
                checkEditor = new DevExpress.XtraEditors.CheckEdit { Visible = false };
                checkEditor.EditValueChanging += (s, a) => checkItem?.RaiseEditValueChanging(s, a);
                checkEditor.CheckedChanged += (s, a) => { checkItem?.RaiseCheckedChanged(s); checkItem?.RaiseEditValueChanged(s); };
                Controls.Add(checkEditor);
            }
            checkItem = null;
            object old = node[column];
            checkEditor.Checked = old != null && !(old is DBNull) && Convert.ToBoolean(old);
            checkItem = item;
            try { checkEditor.Checked = !checkEditor.Checked; }
            finally { checkItem = null; }
            node[column] = checkEditor.Checked;
        }

        protected override void OnItemDrag(ItemDragEventArgs e)
        {
            base.OnItemDrag(e);
            if (OptionsDragAndDrop.DragNodesMode == DragNodesMode.None || !(e.Item is TreeNode view) || !(view.Tag is TreeListNode node)) return;
            CalcNodeDragImageIndex?.Invoke(this, new CalcNodeDragImageIndexEventArgs(node));
            DoDragDrop(new DataObject(node), DragDropEffects.Move | DragDropEffects.Copy);
        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            if (OptionsDragAndDrop.DragNodesMode != DragNodesMode.None) AllowDrop = true;
        }

        /// <summary>After the DragDrop handlers: a node of this tree dropped on another node of it, if the handlers left the
        /// effect and BeforeDropNode does not cancel, moves after that node among its siblings.</summary>
        protected override void OnDragDrop(DragEventArgs e)
        {
            base.OnDragDrop(e);
            var node = e.Data?.GetData(typeof(TreeListNode)) as TreeListNode;
            if (node == null || node.TreeList != this || e.Effect == DragDropEffects.None || OptionsDragAndDrop.DropNodesMode == DropNodesMode.None) return;
            var target = CalcHitInfo(PointToClient(new Point(e.X, e.Y))).Node;
            var before = new BeforeDropNodeEventArgs(node, target);
            BeforeDropNode?.Invoke(this, before);
            if (before.Cancel || target == null || target == node || target.OwnerNodes != node.OwnerNodes) return;
            int i = GetNodeIndex(target);
            SetNodeIndex(node, GetNodeIndex(node) < i ? i : i + 1);
        }
    }
}
