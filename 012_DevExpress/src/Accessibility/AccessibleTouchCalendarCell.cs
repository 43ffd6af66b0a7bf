/*
 * Exposes one visible cell of a touch calendar's scrolling picker as an accessible list item. A
 * cell is identified by an items provider, whose runtime type selects a picker panel, and by an
 * offset from that panel's selected item. GetItemInfo resolves that pair to the currently drawn
 * item on every call, so the bounds, name and state follow scrolling without any cached item. The
 * name comes from the item's painter, and the cell at offset zero reports itself as selected.
 */
namespace DevExpress.Accessibility {
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.XtraEditors;
    using DevExpress.XtraEditors.Popups;
    public class AccessibleTouchCalendarCell : BaseAccessible {
        public AccessibleTouchCalendarCell(AccessibleTouchCalendar owner, IItemsProvider provider, int offset) {
            this.Owner = owner;
            this.Provider = provider;
            this.Offset = offset;
        }
        public AccessibleTouchCalendar Owner { get; set; }
        public IItemsProvider Provider { get; set; }
        public int Offset { get; set; }
        public override Rectangle ClientBounds {
            get {
                PickItemInfo itemInfo = GetItemInfo();
                if(itemInfo != null)
                    return itemInfo.ContentBounds;
                return Rectangle.Empty;
            }
        }
        /// <summary>
        /// Compares by reference against the item resolved right now, so a cell matches only the
        /// exact item object the panel currently holds.
        /// </summary>
        internal bool AreEqual(PickItemInfo itemInfo) {
            if(itemInfo == null) return false;
            if(GetItemInfo() == itemInfo) return true;
            return false;
        }
        /// <summary>
        /// Adds Offset to the panel's SelectedItemIndex and searches the panel's drawn items for
        /// that index. For example, with 12 looping items, selected index 0 and offset -1, the
        /// index is (-1 + 12) % 12 = 11. Without looping, an index that no drawn item has gives
        /// null.
        /// </summary>
        PickItemInfo GetItemInfo() {
            if(Owner?.Owner?.Handler == null) return null;
            PickItemsPanel panel = Owner.Owner.Handler.GetPanelFromType(Provider.GetType());
            int itemIndex = panel.SelectedItemIndex + Offset;
            // Adding ItemsCount before the modulo keeps the result non-negative for offsets down
            // to -ItemsCount, because the C# % operator keeps the sign of a negative left side.
            if(panel.Loop)
                itemIndex = (itemIndex + Provider.ItemsCount) % Provider.ItemsCount;
            foreach(PickItemInfo item in panel.Items) {
                if(item.ItemIndex == itemIndex)
                    return item;
            }
            return null;
        }
        protected override System.Windows.Forms.AccessibleRole GetRole() {
            return AccessibleRole.ListItem;
        }
        protected override string GetName() {
            PickItemInfo itemInfo = GetItemInfo();
            if(itemInfo == null) return string.Empty;
            // The painter is looked up by the item's own index, and a painter that is not an
            // ItemPainterBase yields an empty name.
            ItemPainterBase painter = Provider.GetItemPainter(itemInfo.ItemIndex) as ItemPainterBase;
            if(painter == null) return string.Empty;
            return painter.GetAccessibleText(itemInfo);
        }
        /// <summary>
        /// Focused is set only when this cell resolves to the same object as the selected panel's
        /// selected item. Selected depends only on Offset being zero.
        /// </summary>
        protected override AccessibleStates GetState() {
            if(Owner == null) return AccessibleStates.Unavailable;
            AccessibleStates ret = AccessibleStates.Focusable | AccessibleStates.Selectable;
            PickItemsPanel panel = Owner.Owner?.Handler?.PickContainer?.SelectedPanel;
            if(panel != null) {
                if(AreEqual(panel.FindItemByIndex(panel.SelectedItemIndex)))
                    ret |= AccessibleStates.Focused;
                if(Offset == 0) ret |= AccessibleStates.Selected;
            }
            return ret;
        }
        protected override string GetDefaultAction() {
            return string.Empty;
        }
        protected override void DoDefaultAction() {
        }
        public override Control GetOwnerControl() {
            return Owner.Owner as Control;
        }
    }
}
