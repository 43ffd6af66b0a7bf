/*
 * Accessible node for one item of a combo box editor. Its state, bounds and owner control depend
 * on whether the popup is open. While open, the node sits on the matching visible row of the popup
 * list box and is focused when that row is selected. While closed, it is offscreen and counts as
 * selected when it is the editor's selected item. Selecting it through its accessibility object
 * sets the editor's SelectedItem.
 */
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils.Accessibility;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.Accessibility {
    /// <summary>
    /// Accessibility object for an item node; it expects DXOwner to be a ComboBoxItemAccessible,
    /// and Select ignores the flags and sets the editor's SelectedItem to the item.
    /// </summary>
    public class ComboBoxItemAccessibleObject : BaseAccessibleObject {
        public ComboBoxItemAccessibleObject(IDXAccessible owner): base(owner) {
        }
        ComboBoxEditAccessible ComboBoxAccessible { get { return ((ComboBoxItemAccessible)DXOwner).ComboBoxAccessible; } }
        object Item { get { return ((ComboBoxItemAccessible)DXOwner).Item; } }
        public override void Select(AccessibleSelection flags) {
            ComboBoxAccessible.ComboBox.SelectedItem = Item;
        }
    }
    public class ComboBoxItemAccessible : BaseAccessible {
        object item;
        ComboBoxEditAccessible comboBoxAcc;
        ComboBoxItemAccessibleObject itemAccessibleObject;
        public ComboBoxItemAccessible(ComboBoxEditAccessible comboBox, object item) {
            this.item = item;
            this.comboBoxAcc = comboBox;
        }
        public override object GetOwner() {
            return Item;
        }
        public override Control GetOwnerControl() {
            if(ComboBoxAccessible?.ComboBox?.PopupForm?.ListBox != null && ComboBoxAccessible.ComboBox.IsPopupOpen)
                return ComboBoxAccessible.ComboBox.PopupForm.ListBox;
            return ComboBoxAccessible?.ComboBox;
        }
        public override Rectangle ClientBounds {
            get {
                // Base bounds are used while the popup is closed or when any part of the list box
                // chain is missing.
                if(ComboBoxAccessible?.ComboBox?.PopupForm?.ListBox?.ViewInfo?.VisibleItemsInternal == null || !ComboBoxAccessible.ComboBox.IsPopupOpen) return base.ClientBounds;
                // Only visible rows are searched, by reference, so an item scrolled out of view
                // also gets the base bounds.
                foreach(BaseListBoxViewInfo.ItemInfo info in ComboBoxAccessible.ComboBox.PopupForm.ListBox.ViewInfo.VisibleItemsInternal) {
                    if(info.Item == Item) return info.Bounds;
                }
                return base.ClientBounds;
            }
        }
        /// <summary>
        /// Created on first access and reused afterwards.
        /// </summary>
        public override AccessibleObject Accessible {
            get {
                if(itemAccessibleObject == null)
                    itemAccessibleObject = new ComboBoxItemAccessibleObject(this);
                return itemAccessibleObject;
            }
        }
        public object Item { get { return item; } }
        public ComboBoxEditAccessible ComboBoxAccessible { get { return comboBoxAcc; } }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.ListItem;
        }
        protected override AccessibleStates GetState() {
            // A null item reports only Invisible.
            if(Item == null) return AccessibleStates.Invisible;
            AccessibleStates result = AccessibleStates.Focusable | AccessibleStates.Selectable;
            ComboBoxEdit edit = ComboBoxAccessible.ComboBox;
            if(edit.IsPopupOpen) {
                // The popup's selected index is compared with the item's position in the editor's
                // items.
                if(edit.PopupForm.SelectedItemIndex == edit.Properties.Items.IndexOf(Item))
                    result |= AccessibleStates.Focused | AccessibleStates.Selected;
            }
            else {
                result |= AccessibleStates.Offscreen;
                if(edit.SelectedItem == Item)
                    result |= AccessibleStates.Selected;
            }
            return result;
        }
        protected override string GetName() {
            // Image combo items are named by their description, or "Empty item" when it is blank
            // or whitespace; other items use ToString, and a null item gives null.
            ImageComboBoxItem imgItem = Item as ImageComboBoxItem;
            if(imgItem != null) {
                if(imgItem.Description.Trim().Length > 0) return imgItem.Description;
                else return "Empty item";
            }
            return Item?.ToString();
        }
    }
}
