/*
 * Sets up the popup of a checked combo box editor from its repository item: whether the OK button
 * shows, which close button style applies, whether the popup can be resized, and whether the size
 * bar shows. The width comes from CalcBlobFormSize and the height from the base calculation.
 */
using DevExpress.Utils.FormShadow;

namespace DevExpress.XtraEditors.Popup {
    public class CheckedPopupContainerForm : PopupContainerForm {
        public CheckedPopupContainerForm(PopupContainerEdit ownerEdit) : base(ownerEdit) {
            CreateSeparatorLine();
        }
        protected override void SetupButtons() {
            UpdatePopupButtons();
        }
        /// <summary>
        /// Returns early when the owner's properties are not a RepositoryItemCheckedComboBoxEdit,
        /// which leaves the button fields unchanged.
        /// </summary>
        internal void UpdatePopupButtons() {
            var properties = OwnerEdit?.Properties as DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit;
            if(properties == null) return;
            fShowOkButton = properties.ShowButtons;
            if(properties.ShowPopupCloseButton) {
                fCloseButtonStyle = properties.ShowButtons ? BlobCloseButtonStyle.Both : BlobCloseButtonStyle.SingleClose;
            }
            else {
                fCloseButtonStyle = BlobCloseButtonStyle.None;
            }
            AllowSizing = properties.PopupSizeable;
            // ShowSizeBar is only ever turned off here. If sizing or any button is present, it
            // keeps its earlier value.
            if(!AllowSizing && !fShowOkButton && fCloseButtonStyle == BlobCloseButtonStyle.None) 
                ViewInfo.ShowSizeBar = false;
        }
        protected override System.Drawing.Size CalcPopupContainerFormSize() {
            var size = base.CalcPopupContainerFormSize();
            size.Width = CalcBlobFormSize().Width;
            return size;
        }
    }
}
