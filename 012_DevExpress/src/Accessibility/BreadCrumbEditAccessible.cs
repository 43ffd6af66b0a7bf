/*
 * Exposes a breadcrumb editor to accessibility clients. The editor object reports its path as its
 * name and gets one child per visible node. Each child is a split button that reads its caption,
 * bounds and hot state back from the editor's view info. A node child keeps only an index into the
 * visible-node list and looks up the actual node on every query, so if the list has shrunk below
 * that index the child reports no name and empty bounds. GetChildrenInfo and
 * OnChildrenCountChangedCore count the same visible-node list, so the "Nodes" count matches the
 * number of children added.
 */
using System;
using System.Drawing;
using System.Linq;
using DevExpress.Utils.Accessibility;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.UIAutomation;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.Popup;
using System.Windows.Forms;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Drawing;

namespace DevExpress.Accessibility
{
    public class BreadCrumbEditAccessible : ComboBoxEditAccessible
    {
        public BreadCrumbEditAccessible(RepositoryItem item)
            : base(item)
        {
        }

        public BreadCrumbEdit BreadCrumbEdit
        {
            get
            {
                // This is a direct cast: Edit must be a BreadCrumbEdit or null, otherwise it
                // throws InvalidCastException.
                return (BreadCrumbEdit)Edit;
            }
        }

        protected override ChildrenInfo GetChildrenInfo()
        {
            var childrenInfo = base.GetChildrenInfo();
            if (BreadCrumbEdit != null)
            {
                childrenInfo["Nodes"] = BreadCrumbEdit.ViewInfo.GetVisibleNodes().Count;
            }
            return childrenInfo;
        }

        protected override void OnChildrenCountChangedCore()
        {
            base.OnChildrenCountChangedCore();
            if (BreadCrumbEdit != null)
            {
                // Children are added in visible order, so child i maps to position i in
                // GetVisibleNodes; with three visible nodes the children get indexes 0, 1 and 2.
                var visibleNodes = BreadCrumbEdit.ViewInfo.GetVisibleNodes();
                for (int i = 0; i < visibleNodes.Count; i++)
                {
                    AddChild(new BreadCrumbEditNodeAccessible(BreadCrumbEdit, i));
                }
            }
        }

        protected override string GetName()
        {
            return BreadCrumbEdit?.Path;
        }

        protected override AccessibleStates GetState()
        {
            var state = base.GetState();

            // While a node is hot, the matching node child reports Focused. Clearing the flag here
            // keeps the editor and that node from both claiming focus.
            if (BreadCrumbEdit?.ViewInfo?.HotNode?.Node != null)
            {
                state &= ~AccessibleStates.Focused;
            }
            return state;
        }
    }

    public class BreadCrumbEditNodeAccessible : BaseAccessible
    {
        BreadCrumbEdit BreadCrumbEdit;

        /// <summary>
        /// This is a position in the visible-node list, not a fixed node. If the visible nodes
        /// change, the same index can resolve to a different node.
        /// </summary>
        internal int VisibleNodeIndex { get; private set; }

        public BreadCrumbEditNodeAccessible(BreadCrumbEdit breadCrumbEdit, int visibleNodeIndex)
        {
            BreadCrumbEdit = breadCrumbEdit;
            VisibleNodeIndex = visibleNodeIndex;
        }

        BreadCrumbNode GetNode()
        {
            if (BreadCrumbEdit != null)
            {
                var visibleNodes = BreadCrumbEdit.ViewInfo.GetVisibleNodes();
                if (VisibleNodeIndex < visibleNodes.Count)
                {
                    return visibleNodes[VisibleNodeIndex];
                }
            }

            return null;
        }

        protected override string GetName()
        {
            return GetNode()?.Caption;
        }

        protected override AccessibleRole GetRole()
        {
            return AccessibleRole.SplitButton;
        }

        protected override AccessibleStates GetState()
        {
            if (BreadCrumbEdit == null)
            {
                return AccessibleStates.Unavailable;
            }
            var state = AccessibleStates.Focusable;

            var hotNode = BreadCrumbEdit.ViewInfo?.HotNode?.Node;
            // Nodes are compared by reference. The null check keeps a missing hot node from
            // matching a node that GetNode could not resolve, since null == null would otherwise
            // mark the child Focused.
            if (hotNode != null && hotNode == GetNode())
            {
                state |= AccessibleStates.Focused;
            }

            return state;
        }

        public override Rectangle ClientBounds
        {
            get
            {
                var node = GetNode();
                if (node != null)
                {
                    // The view info is looked up by node. A missing entry, or one that is not a
                    // BreadCrumbNodeInfo, falls through to Rectangle.Empty.
                    var info = BreadCrumbEdit?.ViewInfo.NodeInfo[node] as BreadCrumbNodeInfo;
                    if (info != null)
                    {
                        return info.Bounds;
                    }
                }

                return Rectangle.Empty;
            }
        }

        public override void Dispose()
        {
            base.Dispose();
            BreadCrumbEdit = null;
        }

        protected override string GetDefaultAction()
        {
            return "Press";
        }

        protected override void DoDefaultAction()
        {
            // If the index no longer resolves to a visible node, the action is ignored. Otherwise
            // the editor handles it as a click on that node's button.
            BreadCrumbNode node = GetNode();
            if (node != null)
            {
                BreadCrumbEdit?.OnNodeButtonClick(node);
            }
        }

    }
}
