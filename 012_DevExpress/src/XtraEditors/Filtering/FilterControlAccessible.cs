/*
 * Builds the filter control's accessibility tree and lets a filter element be found again after
 * that tree is rebuilt. FilterControlAccessible is the outline-role root, with one child wrapping
 * the root node. Node accessibles recreate their children each time they are asked for them. Hit
 * testing walks that tree depth first and returns the deepest object whose bounds hold the point.
 * ElementPath records a route from the root down to a node, with checks at each level.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.Accessibility;
using System.Linq;
using System.ComponentModel;
using DevExpress.Data.Filtering.Helpers;

namespace DevExpress.XtraEditors.Filtering {
    /// <summary>
    /// Each entry describes one node, from the root down. Lookup succeeds only if every node on the
    /// way still has the same text, child count and element count, so a changed tree gives null
    /// rather than a wrong element.
    /// </summary>
    class ElementPath {
        class NodeInfo {
            const int finalIndex = -100;
            public int elementsCount;
            public int childrenCount;
            public string Text = "";
            /// <summary>
            /// finalIndex marks the entry of the node that owns the element. Every other entry
            /// holds the position of the next node down among its children.
            /// </summary>
            public int childIndex = finalIndex;
        }
        List<NodeInfo> elementPath = new List<NodeInfo>();
        string elementText = string.Empty;
        const int finalIndex = -100;
        int elementIndex;
        public NodeEditableElement GetElementByRoot(Node root) {
            Node current = root;
            int i;
            for(i = 0; i < elementPath.Count; ++i) {
                NodeInfo info = elementPath[i];
                if(current.Text == info.Text
                    && current.GetChildren().Count == info.childrenCount
                    && current.Elements.Count == info.elementsCount) {
                    if(info.childIndex == finalIndex)
                        break;
                    // The cast gives null if the recorded child is not a Node, which ends the
                    // lookup.
                    current = current.GetChildren()[info.childIndex] as Node;
                    if(current == null) return null;
                }
                else
                    return null;
            }
            // The element is accepted only at the stored index and with its recorded text.
            if(elementIndex < current.Elements.Count
                && current.Elements[elementIndex].Text == elementText)
                return current.Elements[elementIndex];
            else
                return null;
        }
        public static ElementPath BuildElementPath(Node node, int elementIndex) {
            ElementPath path = new ElementPath();
            NodeEditableElement element = node.Elements[elementIndex];
            path.elementText = element.Text;
            path.elementIndex = element.Index;
            Node currentNode = node;
            Node previousNode = null;
            while(currentNode != null) {
                NodeInfo info = new NodeInfo() {
                    elementsCount = currentNode.Elements.Count,
                    childrenCount = currentNode.GetChildren().Count,
                    Text = currentNode.Text
                };
                // The starting node has no previous node, so it keeps finalIndex. Each ancestor
                // records where the node below it sits among its children.
                if(previousNode != null)
                    info.childIndex = currentNode.GetChildren().IndexOf(previousNode);
                path.elementPath.Add(info);
                previousNode = currentNode;
                currentNode = currentNode.ParentNode;
            }
            // Entries were gathered from the node up to the root. Reversing puts the root first,
            // the order GetElementByRoot walks: for a node two levels deep, the list ends as root,
            // parent, node.
            path.elementPath.Reverse();
            return path;
        }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    public class FilterControlNodeAccessibleBase : BaseAccessible {
        public FilterControlNodeAccessibleBase(Node node) {
            Node = node;
        }
        public override object GetOwner() {
            return Node;
        }
        public Node Node { get; set; }
        public DevExpress.XtraEditors.FilterControl FilterControl {
            get { return GetOwnerControl() as DevExpress.XtraEditors.FilterControl; }
        }
        /// <summary>
        /// Children are discarded and created again rather than updated, so each call gives new
        /// child objects.
        /// </summary>
        protected override void OnChildrenCountChanged() {
            base.DestroyChildren();
            CreateCollection();
        }
        /// <summary>
        /// Hit testing calls this to get current children; only children of this node type are
        /// returned.
        /// </summary>
        public List<FilterControlNodeAccessibleBase> GetNewChildren() {
            OnChildrenCountChanged();
            return Children.OfType<FilterControlNodeAccessibleBase>().ToList();
        }
        public override void Dispose() {
            if(!IsDisposed)
                base.Dispose();
        }
    }
    public class SpaceNodeEditableElement : NodeEditableElement {
        public SpaceNodeEditableElement(Node node, ElementType elementType, string text, int realIndex)
            : base(node, elementType, text) {
           RealIndex = realIndex;
        }
        public int RealIndex { get; set; }
    }
    [EditorBrowsable(EditorBrowsableState.Never)]
    public class FilterControlAccessible : BaseControlAccessible {
        internal ElementPath delayedFocusPath;
        public FilterControlAccessible(Control control) : base(control) {
        }
        public DevExpress.XtraEditors.FilterControl FilterControl {
            get { return GetOwnerControl() as DevExpress.XtraEditors.FilterControl; }
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Outline;
        }
        protected override AccessibleStates GetState() {
            AccessibleStates states = (AccessibleStates.Focusable | AccessibleStates.Selectable);
            if(FilterControl != null && FilterControl.Focused)
                states |= AccessibleStates.Focused;
            return states;
        }
        /// <summary>
        /// Scratch state for one hit-test pass, reset for each top-level child in
        /// GetBaseAccessible.
        /// </summary>
        FilterControlNodeAccessibleBase found;
        int level;
        void SetFound(FilterControlNodeAccessibleBase node, int _level) {
            // The test is strictly greater, so a deeper match replaces a shallower one, and at
            // equal depth the first match is kept.
            if(_level > level) {
                level = _level;
                found = node;
            }
        }
        /// <summary>
        /// Children are searched one level deeper before this node is checked. If a point lies in a
        /// node (level 0), its child (1) and its grandchild (2), the grandchild is stored at level
        /// 2, and later shallower matches cannot replace it.
        /// </summary>
        void DoRecursive(FilterControlNodeAccessibleBase node, int x, int y, int _level) {
            foreach(FilterControlNodeAccessibleBase nodeAccessible in node.GetNewChildren()) {
                DoRecursive(nodeAccessible, x, y, _level+1);
                if(nodeAccessible.ClientBounds.Contains(x, y))
                    SetFound(nodeAccessible, _level);
            }
            if(node.ClientBounds.Contains(x, y))
                SetFound(node, _level);
        }
        public override BaseAccessible GetBaseAccessible(int x, int y, bool recursive) {
            // Incoming coordinates are screen coordinates; bounds are compared in client space.
            Point pos = PointToClient(new Point(x, y));
            x = pos.X;
            y = pos.Y;
            // Top-level children are tried in order, and the first one with any match wins. The
            // control itself is the fallback.
            foreach(FilterControlNodeAccessibleBase acc in Children) {
                found = null;
                level = -1;
                DoRecursive(acc, x, y, 0);
                if(found != null)
                    return found;
                if(acc.ClientBounds.Contains(x, y))
                    return acc;
            }
            if(ClientBounds.Contains(x, y))
                return this;
            return null;
        }
        public override Rectangle ClientBounds {
            get {
                var ctrl = FilterControl;
                // Without an owning FilterControl the bounds are empty, so the point test on the
                // control itself fails.
                if(ctrl == null) return System.Drawing.Rectangle.Empty;
                return (System.Drawing.Rectangle)FilterControl.ClientRectangle;
            }
        }
        protected override string GetName() {
            return "Filter control";
        }
        protected override ChildrenInfo GetChildrenInfo() {
            return new ChildrenInfo("Node", 1);
        }
        protected override void OnChildrenCountChanged() {
            base.OnChildrenCountChanged();
            // After the base handling, a single child wrapping the filter's root node is added.
            Children.Add(new FilterControlElementListAccessible(FilterControl.RootNode));
        }
    }
}
