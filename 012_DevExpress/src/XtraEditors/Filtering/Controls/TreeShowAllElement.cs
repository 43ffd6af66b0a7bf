/*
 * Handles the "show all" entry of a FilterTreeControl, whose node at index 0 stands for all the
 * item nodes that follow it. UpdateCheckStateElement derives node 0's state from the enabled
 * items, and UpdateCheckStateItems pushes node 0's state down to them. ToString gives the entry's
 * text: the caption, or the localized default when the caption is empty.
 */
using System.Text;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Text;
using DevExpress.Utils.Localization.Internal;
using DevExpress.Skins;
using DevExpress.Utils.Filtering.Internal;

namespace DevExpress.XtraEditors.Filtering.Controls {
    public class TreeShowAllElement {
        readonly FilterTreeControl control;
        readonly string caption = string.Empty;
        public TreeShowAllElement(FilterTreeControl control, string caption) {
            this.control = control;
            this.caption = caption;
        }
        public int NodeCount { get { return control.NodeCount; } }
        public FilterTreeNode GetFilterNode(int index) { return control.GetFilterNode(index); }
        public void UpdateCheckStateElement() {
            control.SetCheckStateInternal(GetFilterNode(0), ItemsCheckStyle());
        }
        /// <summary>
        /// Node 1's state is the reference even if node 1 is disabled. Only enabled nodes from
        /// index 2 on are compared with it. States Checked, Checked and Unchecked give
        /// Indeterminate. With fewer than 2 nodes, the result is Unchecked.
        /// </summary>
        protected internal CheckState ItemsCheckStyle() {
            if (NodeCount < 2)
                return CheckState.Unchecked;
            CheckState firstNode = GetFilterNode(1).CheckState;
            for (int i = 2; i < NodeCount; i++) {
                FilterTreeNode node = GetFilterNode(i);
                if (!node.Enabled)
                    continue;
                if (node.CheckState != firstNode)
                    return CheckState.Indeterminate;
            }
            return firstNode;
        }
        /// <summary>
        /// Only a Checked "show all" node checks the items, so an Indeterminate or Unchecked state
        /// unchecks every enabled item branch. Disabled items keep their state. The loop runs
        /// between BeginUpdate and EndUpdate, and the control's lockNodeChecked counter is raised
        /// for its duration and lowered afterwards.
        /// </summary>
        public void UpdateCheckStateItems() {
            CheckState itemsCheckState = GetFilterNode(0).CheckState;
            control.BeginUpdate();
            control.lockNodeChecked++;
            for (int i = 1; i < NodeCount; i++) {
                FilterTreeNode node = GetFilterNode(i);
                if (node.Enabled)
                    control.CheckBranch(node, itemsCheckState == CheckState.Checked);
            }
            control.lockNodeChecked--;
            control.EndUpdate();
        }
        public override string ToString() {
            if (!string.IsNullOrEmpty(caption))
                return caption;
            return FilteringLocalizer.GetString(FilteringLocalizerStringId.ShowAllElement);
        }
    }
}
