/*
 * Sends mouse-wheel input to an open popup when the pointer is over it, instead of leaving it only
 * to the editor. The abstract base decides whether the wheel belongs to the popup. The combo box
 * and look-up controllers each cast the popup form to their own list form type and forward the
 * event to it.
 */
using System;
using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.Data.Accessor;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils;
using System.Windows.Forms;
using System.Linq;
namespace DevExpress.XtraEditors.TextEditController {
	public class ComboBoxEditController : PopupBaseAutoSearchEditController {
		public ComboBoxEditController(ComboBoxEdit comboBoxEdit)
			: base(comboBoxEdit) {
		}
		/// <summary>
		/// The cast requires this editor's popup to be a PopupListBoxForm; any other form type
		/// throws InvalidCastException.
		/// </summary>
		protected override void PopupFormProcessMouseWheel(PopupBaseForm popupForm, DXMouseEventArgs args) {
			((PopupListBoxForm)popupForm).ProcessMouseWheel(args);
		}
	}
	public class LookUpEditController : PopupBaseAutoSearchEditController {
		public LookUpEditController(LookUpEdit lookUpEdit) : base(lookUpEdit) { }
		/// <summary>
		/// The cast requires the popup to be a PopupLookUpEditForm, mirroring the combo box
		/// controller.
		/// </summary>
		protected override void PopupFormProcessMouseWheel(PopupBaseForm popupForm, DXMouseEventArgs args) {
			((PopupLookUpEditForm)popupForm).ProcessMouseWheel(args);
		}
	}
	public abstract class PopupBaseAutoSearchEditController : TextEditController {
		protected abstract void PopupFormProcessMouseWheel(PopupBaseForm popupForm, DXMouseEventArgs args);
		protected PopupBaseAutoSearchEditController(PopupBaseAutoSearchEdit baseAutoSearchEdit)
			: base(baseAutoSearchEdit) {
		}
		protected PopupBaseAutoSearchEdit AutoSearchEdit { get { return Owner as PopupBaseAutoSearchEdit; } }
		public override void ProcessMouseWheel(MouseEventArgs e, bool isSmartMouseWheel) {
			// Smart-wheel events, a closed popup, or AllowMouseWheel turned off skip the popup
			// entirely and go straight to the base handling.
			if(!isSmartMouseWheel && AutoSearchEdit.IsPopupOpen && AutoSearchEdit.Properties.AllowMouseWheel) {
				PopupBaseForm popupForm = AutoSearchEdit.PopupForm;
				// Control.MousePosition is in screen coordinates, so the popup's Bounds must be
				// too for this test to match the pointer.
				if(popupForm.Bounds.Contains(Control.MousePosition)) {
					DXMouseEventArgs ee = DXMouseEventArgs.GetMouseArgs(e);
					if(!ee.Handled) {
						PopupFormProcessMouseWheel(popupForm, ee);
					}
					// The args are marked handled even when they arrived already handled; the base
					// call below still runs in every case.
					ee.Handled = true;
				}
			}
			base.ProcessMouseWheel(e, isSmartMouseWheel);
		}
	}
}
