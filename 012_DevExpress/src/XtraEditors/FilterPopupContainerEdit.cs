/*
 * An editor whose popup form is built around a filter-item source. The source passed to the
 * constructor is given to each popup form it creates, and closing the popup normally tells that
 * source to apply the filter.
 */
using System.Drawing;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors {
	public class FilterPopupContainerEdit : BlobBaseEdit {
		IFilterItems filterItems;
		public Size PopupFormSize { get { return ((System.Windows.Forms.Form)PopupForm).Size; } }
		protected IFilterItems FilterItems {
			get => filterItems;
			set => filterItems = value;
		}
		protected internal override bool AdvancedMode { get { return false; } }
		public FilterPopupContainerEdit(IFilterItems filterItems) {
			this.filterItems = filterItems;
		}
		void ApplyFilter() {
			FilterItems.ApplyFilter();
		}
		protected override PopupBaseForm CreatePopupForm() => new FilterPopupContainerForm(this, FilterItems);
		protected internal override void ClosePopup(PopupCloseMode closeMode) {
			// The base close runs first, so the filter is applied only after the popup has closed.
			// Other close modes leave the filter unapplied.
			base.ClosePopup(closeMode);
			if(closeMode == PopupCloseMode.Normal) {
				ApplyFilter();
			}
		}
	}
}
