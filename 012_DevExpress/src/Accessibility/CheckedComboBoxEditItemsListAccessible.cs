/*
 * Builds list-shaped accessibility subtrees for combo box editors. A checked combo editor node
 * appends one items-list node after its base children; that list reports as many children as the
 * repository item has items and, when its children are filled, wraps each item in a check-button
 * node. The plain combo list node does the same with ComboBoxItemAccessible nodes. It also routes
 * its owner control and screen bounds to the popup list box while the popup is open, and marks
 * itself offscreen while the popup is closed. Item counts are read from the items collection at
 * each call, not cached.
 */
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.Accessibility {
    /// <summary>
    /// Leaf node for one checked combo item; GetOwner returns the item object itself, so the node
    /// is tied to the item rather than to a control.
    /// </summary>
    public class CheckedComboBoxItemAccessible : BaseAccessible {
        public CheckedComboBoxItemAccessible(CheckedComboBoxEditItemsListAccessible owner, object item) {
            this.OwnerList = owner;
            this.Item = item;
        }
        public override object GetOwner() {
            return Item;
        }
        public object Item { get; private set; }
        public CheckedComboBoxEditItemsListAccessible OwnerList { get; private set; } 
        /// <summary>
        /// Reaches the editor node through the owning list, so it depends on the list passed to the
        /// constructor.
        /// </summary>
        public CheckedComboBoxEditAccessible ComboBox { get { return OwnerList.ComboBoxAccessible; } }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.CheckButton;
        }
        protected override string GetDefaultAction() {
            return string.Empty;
        }
        protected override void DoDefaultAction() {
        }
        protected override AccessibleStates GetState() {
            var result = base.GetState();
            return result;
        }
    }
    public class CheckedComboBoxEditItemsListAccessible : BaseAccessible {
        public CheckedComboBoxEditItemsListAccessible(CheckedComboBoxEditAccessible comboBoxAccessible) {
            this.ComboBoxAccessible = comboBoxAccessible;
        }
        public CheckedComboBoxEditAccessible ComboBoxAccessible { get; private set; }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.List;
        }
        /// <summary>
        /// The count is read from the editor's items at each call, not from the child nodes built
        /// so far.
        /// </summary>
        public override int GetChildCount() {
            return ComboBoxAccessible.ComboBoxItem.Items.Count;
        }
        /// <summary>
        /// Starts from the base info, or an empty one when there is none, and sets the Items entry
        /// to the current item count.
        /// </summary>
        protected override ChildrenInfo GetChildrenInfo() {
            ChildrenInfo result = base.GetChildrenInfo();
            if(result == null) result = new ChildrenInfo();
            result[ChildType.Items] = ComboBoxAccessible.ComboBoxItem.Items.Count;
            return result;
        }
        public override AccessibleObject GetChild(int index) {
            return base.GetChild(index);
        }
        /// <summary>
        /// Base handling runs first, then one node is added per item in collection order.
        /// </summary>
        protected override void OnChildrenCountChanged() {
            base.OnChildrenCountChanged();
            foreach(object item in ComboBoxAccessible.ComboBoxItem.Items) {
                AddChild(new CheckedComboBoxItemAccessible(this, item));
            }
        }
    }
    /// <summary>
    /// List node behind a plain combo editor; its owner control, screen position and offscreen
    /// state depend on whether the popup is open.
    /// </summary>
    public class ComboBoxEditItemsListAccessible : BaseAccessible {
        ComboBoxEditAccessible comboBoxAccessible;
        public ComboBoxEditItemsListAccessible(ComboBoxEditAccessible comboBoxAccessible) {
            this.comboBoxAccessible = comboBoxAccessible;
        }
        public ComboBoxEditAccessible ComboBoxAccessible {
            get {
                return comboBoxAccessible;
            }
        }
        /// <summary>
        /// The list takes the combo editor's accessible name; it is null when there is no editor
        /// node.
        /// </summary>
        protected override string GetName() {
            return ComboBoxAccessible?.AccessibleName;
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.List;
        }
        public override int GetChildCount() {
            return ComboBoxAccessible.ComboBoxItem.Items.Count;
        }
        protected override ChildrenInfo GetChildrenInfo() {
            ChildrenInfo result = base.GetChildrenInfo();
            if(result == null) result = new ChildrenInfo();
            // The null-conditional chain yields 0 when the editor node, the repository item or its
            // items are missing.
            result[ChildType.Items] = ComboBoxAccessible?.ComboBoxItem?.Items?.Count ?? 0;
            return result;
        }
        protected override void OnChildrenCountChanged() {
            base.OnChildrenCountChanged();
            // Items are wrapped only when the whole chain exists. Each item node is given the
            // combo editor node, not this list.
            if(ComboBoxAccessible?.ComboBoxItem?.Items != null)
                foreach(object item in ComboBoxAccessible.ComboBoxItem.Items) {
                    AddChild(new ComboBoxItemAccessible(ComboBoxAccessible, item));
                }
        }
        /// <summary>
        /// While the popup is open and has a list box, the list box is the owner control; otherwise
        /// it is the combo editor, or null without one.
        /// </summary>
        public override Control GetOwnerControl() {
            if(ComboBoxAccessible?.ComboBox == null) return null;
            if(ComboBoxAccessible.ComboBox.IsPopupOpen) {
                if(ComboBoxAccessible.ComboBox.PopupForm?.ListBox != null)
                    return ComboBoxAccessible.ComboBox.PopupForm.ListBox;
            }
            return ComboBoxAccessible.ComboBox;
        }
        /// <summary>
        /// While closed, the rectangle is moved down by the editor's height, placing the list just
        /// below the editor: a base result with Y = 100 and an editor Height of 20 gives Y = 120.
        /// While open, the base result is returned unchanged.
        /// </summary>
        protected override Rectangle RectangleToScreen(Rectangle bounds) {
            Rectangle result = base.RectangleToScreen(bounds);
            if(!ComboBoxAccessible.ComboBox.IsPopupOpen)
                result.Y += ComboBoxAccessible.ComboBox.Height;
            return result;
        }
        protected override AccessibleStates GetState() {
            AccessibleStates state = base.GetState();
            // Offscreen is added only when an editor exists and its popup is closed.
            if(ComboBoxAccessible?.ComboBox != null && !ComboBoxAccessible.ComboBox.IsPopupOpen)
                state |= AccessibleStates.Offscreen;
            return state;
        }
        /// <summary>
        /// Matches the child whose Item is the same object reference, since both sides are typed as
        /// object; an equal but distinct object does not match.
        /// </summary>
        public ComboBoxItemAccessible GetItemAccessible(object item) {
            return (ComboBoxItemAccessible)FindAccessible((BaseAccessible acc) => {
                return acc is ComboBoxItemAccessible && ((ComboBoxItemAccessible)acc).Item == item;
            });
        }
    }
    /// <summary>
    /// Checked combo editor node; it declares one List entry and adds the matching items-list node
    /// after the base children.
    /// </summary>
    public class CheckedComboBoxEditAccessible : PopupEditAccessible {
        public CheckedComboBoxEditAccessible(RepositoryItem item) : base(item) {}
        protected override ChildrenInfo GetChildrenInfo() {
            var result = base.GetChildrenInfo();
            result["List"] = 1;
            return result;
        }
        public CheckedComboBoxEdit ComboBox { get { return (CheckedComboBoxEdit)Edit; } }
        public RepositoryItemCheckedComboBoxEdit ComboBoxItem { get { return ComboBox.Properties; } }
        protected override void OnChildrenCountChangedCore() {
            base.OnChildrenCountChangedCore();
            AddChild(new CheckedComboBoxEditItemsListAccessible(this));
        }
    }
}
