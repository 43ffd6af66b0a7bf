/*
 * A filter values list bound to a CheckedComboBoxEdit that pushes selected values into the editor
 * and mirrors its items onto the editor's repository properties. UpdateEditValue syncs the edit
 * value, then the display text, then repaints. Context button collections, options and presence
 * are read from the editor's properties. Context button events are raised locally and then
 * forwarded there.
 */
using DevExpress.Utils;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Filtering.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Popup {
    internal class PopupFilterValuesControl : FilterValuesControl {
        readonly CheckedComboBoxEdit ownerEdit;
        public PopupFilterValuesControl(CheckedComboBoxEdit ownerEdit) {
            this.ownerEdit = ownerEdit;
        }
        /// <summary>
        /// The edit value and the display text are both derived from the same values argument, and
        /// Invalidate then repaints the editor with them.
        /// </summary>
        internal void UpdateEditValue(object values) {
            ownerEdit.SyncEditValue(values);
            ownerEdit.Properties.SyncDisplayText(ownerEdit, values);
            ownerEdit.Invalidate();
        }
        /// <summary>
        /// The cast requires items to be a CheckedListBoxItemCollection. Any other type throws
        /// InvalidCastException after the base has already taken the items.
        /// </summary>
        protected internal override void SetItems(ListBoxItemCollection items) {
            base.SetItems(items);
            ownerEdit.Properties.SetItems((CheckedListBoxItemCollection)items);
        }
        public override ContextItemCollection ContextButtons { get { return ownerEdit.Properties.ContextButtons; } }
        protected internal override bool HasContextButtons { get { return ownerEdit.Properties.HasContextButtons; } }
        public override SimpleContextItemCollectionOptions ContextButtonOptions { get { return ownerEdit.Properties.ContextButtonOptions; } }
        /// <summary>
        /// Local handlers run before the editor's properties see the event. The same order holds
        /// for value changes and customization.
        /// </summary>
        protected internal override void RaiseContextButtonClick(ContextItemClickEventArgs e) {
            base.RaiseContextButtonClick(e);
            ownerEdit.Properties.RaiseContextButtonClick(e);
        }
        protected internal override void RaiseContextButtonValueChanged(ContextButtonValueEventArgs e) {
            base.RaiseContextButtonValueChanged(e);
            ownerEdit.Properties.RaiseContextButtonValueChanged(e);
        }
        protected internal override void RaiseCustomizeContextItem(ListBoxControlContextButtonCustomizeEventArgs e) {
            base.RaiseCustomizeContextItem(e);
            ownerEdit.Properties.RaiseCustomizeContextItem(e);
        }
    }
}
