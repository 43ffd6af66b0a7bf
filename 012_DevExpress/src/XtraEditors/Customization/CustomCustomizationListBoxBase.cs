/*
 * List box that fills its customization form and converts its points to the form owner's client
 * coordinates by going through screen coordinates. It raises an accessibility notification after
 * each selection change.
 */
using System.Windows.Forms;
using System.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Data.Filtering;

namespace DevExpress.XtraEditors.Customization {
	[System.ComponentModel.ToolboxItem(false)]
	public class CustomCustomizationListBoxBase : CustomizationListBoxBase {
		CustomizationFormBase form;
		public CustomCustomizationListBoxBase(CustomizationFormBase form) { 
			this.form = form;
			Dock = DockStyle.Fill;
		}
		public CustomizationFormBase CustomizationForm { get { return form; } }
		protected override Point PointToView(Point p) {
			return CustomizationForm.ControlOwner.PointToClient(PointToScreen(p));
		}

		protected override void ApplyItemsFilter(DevExpress.Data.Filtering.CriteriaOperator criteria) {
			base.ApplyItemsFilter (criteria);
			// After a filter, if nothing is selected but items are still visible, the first item
			// is selected.
			if(SelectedIndex == -1 && GetVisibleItemsCount() > 0) SelectedIndex = 0;
		}

		protected override void SetSelectedIndexCore(int index) {
			base.SetSelectedIndexCore(index);
			NotifyAccessibilitySelectedIndexChanged();
		}
	}
}
