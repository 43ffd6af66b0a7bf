/*
 * Copies an item's value, description, check state and enabled flag, and keeps the original item
 * as SourceItem.
 */
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Popup {
    internal class PopupCheckedListBoxItem : CheckedListBoxItem {
        public PopupCheckedListBoxItem(CheckedListBoxItem sourceItem) :
            base(sourceItem.Value, sourceItem.Description, sourceItem.CheckState, sourceItem.Enabled) {
            SourceItem = sourceItem;
        }
        public CheckedListBoxItem SourceItem { get; private set; }
    }
}
