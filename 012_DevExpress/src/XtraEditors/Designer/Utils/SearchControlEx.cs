/*
 * Search box for designer popups. It can re-run the search on demand, lets Enter and Escape reach
 * the hosting form, and reports a minimum size of its current width and a DPI-scaled 20-unit
 * height.
 */
using DevExpress.Utils.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Designer.Utils {
	[System.ComponentModel.ToolboxItem(false)]
	public class SearchControlEx : DevExpress.XtraEditors.SearchControl {
		internal const int SearchControlHeight = 20;

		/// <summary>
		/// Wraps ActionSearch so outside code can start another search with the control's current
		/// state.
		/// </summary>
		public void SearchAgain() {
			this.ActionSearch();
		}

		protected override bool ProcessDialogKey(Keys keyData) {
			Keys keyCode = keyData & Keys.KeyCode;
			// Returning false reports the key as unhandled so the key goes on to the popup.
			if((keyCode == Keys.Enter) || (keyCode == Keys.Escape)) return false; // Allow it to bubble up to popup form
			return base.ProcessDialogKey(keyData);
		}

		internal System.Drawing.Size GetMinSize(GraphicsCache cache) {
			// Once the handle exists, the height is scaled with ScaleDPI.ScaleVertical; before
			// that, ScaleUtils.ScaleValue is used instead.
			if(this.IsHandleCreated)
				return new System.Drawing.Size(this.Width, ScaleDPI.ScaleVertical(SearchControlHeight)); 
			return new System.Drawing.Size(this.Width, DevExpress.Utils.ScaleUtils.ScaleValue(SearchControlHeight));
		}
	}
}
