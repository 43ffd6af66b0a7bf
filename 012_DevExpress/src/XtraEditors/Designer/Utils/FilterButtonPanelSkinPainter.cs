/*
 * Skinned variant of the filter button panel painter, with the same bounds and 1-pixel client
 * inset, but its buttons are drawn by skin painters built from the panel's provider.
 */
using System.Drawing;
using DevExpress.XtraEditors.ButtonPanel;
using DevExpress.Utils.Drawing;
using DevExpress.Skins;

namespace DevExpress.XtraEditors.Designer.Utils {
	public class FilterButtonPanelSkinPainter : BaseButtonsPanelSkinPainter {
		public FilterButtonPanelSkinPainter(ISkinProvider provider) : base(provider) {
	    }
	    public override BaseButtonPainter GetButtonPainter() {
	            // Each call returns a new button painter that shares this panel's Provider.
	            return new XtraButtonControlSkinPainter(Provider);
	    }
	    public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) {
		    return client;
	    }
		public override Rectangle GetObjectClientRectangle(ObjectInfoArgs e) {
			return Rectangle.Inflate(e.Bounds, -1, -1);
	    }
	}
}
