/*
 * Adapts the Outlook-style date filter for use inside a popup editor. Apply closes the popup held
 * in OwnerEdit and cancel cancels it, while date and check changes and list preparation go to the
 * owner given to the constructor. Both targets are null-checked.
 */
namespace DevExpress.XtraEditors.Helpers {
	using System.Collections.Generic;
	using DevExpress.XtraEditors;
	using DevExpress.XtraEditors.Repository;
	public class PopupOutlookDateFilterControl : OutlookDateFilterControl {
		IPopupOutlookDateFilterOwner owner;
		public PopupOutlookDateFilterControl(IPopupOutlookDateFilterOwner owner) { this.owner = owner; }
		protected override void OnCancelPopup() {
			base.OnCancelPopup();
			if(OwnerEdit != null) OwnerEdit.CancelPopup();
		}
		protected override void OnApplyFilter(DateFilterResult filter) {
			base.OnApplyFilter(filter);
			if(OwnerEdit != null) OwnerEdit.ClosePopup(PopupCloseMode.ButtonClick);
		}
		protected override void OnDateModified() {
			base.OnDateModified();
			if(owner != null) owner.OnDateModified();
		}
		protected override void OnCheckedChanged() {
			base.OnCheckedChanged();
			if(owner != null) owner.OnCheckedChanged();
		}
		/// <summary>
		/// Base is not called, so preparing the list is left wholly to the owner; with no owner
		/// nothing is raised.
		/// </summary>
		protected override void RaisePrepareList(List<FilterDateElement> list) {
			if(owner != null) owner.RaiseFilterListUpdate(list);
		}
		public PopupContainerEdit OwnerEdit { get; set; }
	}
}
