/*
 * Draws calendar editor buttons with a skin element picked by the virtual GetSkinElementName,
 * falling back to the ordinary editor-button element when the active skin lacks it. The
 * constructor calls that virtual method, so a subclass's override already applies during base
 * construction, which is how the Fluent painter gets its own element.
 */
using DevExpress.Skins;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.Controls {
	public class CalendarEditorButtonPainter : SkinEditorButtonPainter {
		public CalendarEditorButtonPainter(ISkinProvider provider)
			: base(provider) {
			SkinElement element = EditorsSkins.GetSkin(Provider)[GetSkinElementName()];
			if(element != null) {
				this.info = new SkinElementInfo(element);
			}
		}
		protected virtual string GetSkinElementName() {
			return EditorsSkins.SkinCalendarButton;
		}
		protected override SkinElement GetSkinElement(EditorButtonObjectInfoArgs e, ButtonPredefines kind) {
			SkinElement skinElement = EditorsSkins.GetSkin(Provider)[GetSkinElementName()];
			if(skinElement != null) return skinElement;
			else return base.GetSkinElement(e, kind);
		}
	}
	public class SkinFluentEditorButtonPainter : CalendarEditorButtonPainter {
		public SkinFluentEditorButtonPainter(ISkinProvider provider)
			: base(provider) {
		}
		protected override string GetSkinElementName() {
			return EditorsSkins.SkinFluentCalendarButton;
		}
	}
}
