/*
 * Smart-tag action that opens the HtmlTemplate property editor for the selected control, and does
 * nothing when the component has no designer.
 */
using System.ComponentModel;
using System.ComponentModel.Design;

using DevExpress.Utils;
using DevExpress.Utils.Design;

namespace DevExpress.XtraEditors.Internal {
	public partial class HtmlTextBoxBase {
		public class HtmlTextBoxActions : ControlActions {
			public void HtmlTemplate(IComponent component) {
				var designer = GetDesigner(component); if (designer == null) return;
				EditorContextHelper.EditValue(designer, component, nameof(HtmlTextBoxBase.HtmlTemplate));
			}
		}
	}
}
