/*
 * Accessible node for a combo box editor that reports the combo box role. Its children include a
 * list node, added where a popup node would go. CreateListAccessible lets subclasses supply
 * another list type, and GetItemListAccessibleObject finds that list among the children.
 */
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.Accessibility {
    public class ComboBoxEditAccessible : PopupEditAccessible { 
        public ComboBoxEditAccessible(RepositoryItem item) : base(item) { }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.ComboBox;
        }
        public ComboBoxEdit ComboBox { get { return (ComboBoxEdit)Edit; } }
        public RepositoryItemComboBox ComboBoxItem { get { return ComboBox.Properties; } }
        protected override ChildrenInfo GetChildrenInfo() {
            var result = base.GetChildrenInfo();
            // The Popup count is set to zero and List to one, matching the list node that
            // AddPopupAccessible adds.
            result["Popup"] = 0;
            result["List"] = 1;
            return result;
        }
        internal ComboBoxEditItemsListAccessible GetItemListAccessibleObject() {
            // Returns null before any children exist or when none is a list node; otherwise the
            // first list node found.
            if(Children == null) return null;
            foreach(BaseAccessible acc in Children) {
                if(acc is ComboBoxEditItemsListAccessible) return (ComboBoxEditItemsListAccessible)acc;
            }
            return null;
        }
        protected override void AddPopupAccessible() {
            AddChild(CreateListAccessible());
        }
        protected virtual ComboBoxEditItemsListAccessible CreateListAccessible() {
            return new ComboBoxEditItemsListAccessible(this);
        }
    }
}
