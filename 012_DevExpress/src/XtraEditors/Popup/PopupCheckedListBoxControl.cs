/*
 * A checked list box for a popup. When hosted in a PopupContainerControl that has an OwnerItem, it
 * reports that item's context buttons, their options and whether any exist, instead of its own.
 * Context button clicks, value changes and item customization are raised on the list first and
 * then forwarded to the same owner item. Sorting uses the comparer obtained from the provider
 * passed to the constructor.
 */
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Popup {
    internal class PopupCheckedListBoxControl : CheckedListBoxControl {
        private readonly IItemsComparerProvider itemsComparerProvider;

        public PopupCheckedListBoxControl(IItemsComparerProvider itemsComparerProvider) {
            this.itemsComparerProvider = itemsComparerProvider;
        }

        /// <summary>
        /// The container is looked up through Parent on each access, so the answer follows whatever
        /// control currently hosts the list.
        /// </summary>
        public override DevExpress.Utils.ContextItemCollection ContextButtons {
            get {
                var blobCombo = Parent as PopupContainerControl;
                if(blobCombo?.OwnerItem != null) 
                    return blobCombo.OwnerItem.ContextButtons;
                return base.ContextButtons;
            }
        }
        protected internal override bool HasContextButtons { 
            get {
                var blobCombo = Parent as PopupContainerControl;
                if(blobCombo?.OwnerItem != null) 
                    return blobCombo.OwnerItem.HasContextButtons;
                return base.HasContextButtons;
            }
        }
        public override DevExpress.Utils.SimpleContextItemCollectionOptions ContextButtonOptions {
            get {
                var blobCombo = Parent as PopupContainerControl;
                if(blobCombo?.OwnerItem != null)
                    return blobCombo.OwnerItem.ContextButtonOptions;
                return base.ContextButtonOptions;
            }
        }
        /// <summary>
        /// The base event is raised before forwarding, so the list's own handlers run first.
        /// Without a container or owner item, only the base event fires.
        /// </summary>
        protected internal override void RaiseContextButtonClick(DevExpress.Utils.ContextItemClickEventArgs e) {
            base.RaiseContextButtonClick(e);
            var blobCombo = Parent as PopupContainerControl;
            blobCombo?.OwnerItem?.RaiseContextButtonClick(e);
        }
        protected internal override void RaiseContextButtonValueChanged(DevExpress.Utils.ContextButtonValueEventArgs e) {
            base.RaiseContextButtonValueChanged(e);
            var blobCombo = Parent as PopupContainerControl;
            blobCombo?.OwnerItem?.RaiseContextButtonValueChanged(e);
        }
        protected internal override void RaiseCustomizeContextItem(ListBoxControlContextButtonCustomizeEventArgs e) {
            base.RaiseCustomizeContextItem(e);
            var blobCombo = Parent as PopupContainerControl;
            blobCombo?.OwnerItem?.RaiseCustomizeContextItem(e);
        }

        /// <summary>
        /// The provider is asked on each call rather than the comparer being kept.
        /// </summary>
        protected internal override System.Collections.IComparer GetItemsComparer() {
            return itemsComparerProvider.GetItemsComparer();
        }
    }
}
