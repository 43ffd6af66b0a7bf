/*
 * Plain, unskinned painters for a button panel. The panel uses its whole client rectangle as
 * bounds, insets content by 1 pixel and creates an XtraButtonControlPainter on each call. Each
 * button keeps a 3-pixel margin whose inflate and deflate cancel out.
 */
using System.Drawing;
using DevExpress.XtraEditors.ButtonPanel;
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
namespace DevExpress.XtraEditors.Designer.Utils {
	public class FilterButtonPanelPainter : BaseButtonsPanelPainter {
		public override BaseButtonPainter GetButtonPainter() {
			return new XtraButtonControlPainter();
		}
		public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) {
			return client;
		}
		public override Rectangle GetObjectClientRectangle(ObjectInfoArgs e) {
			return Rectangle.Inflate(e.Bounds, -1, -1);
		}
	}
	public class XtraButtonControlPainter : BaseButtonPainter {
		public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) {
			// This is the inverse of GetObjectClientRectangle: bounds (0,0,40,20) deflate to
			// (3,3,34,14) and inflate back to (0,0,40,20).
			return Rectangle.Inflate(client, 3, 3);
		}
		public override Rectangle GetObjectClientRectangle(ObjectInfoArgs e) {
			return Rectangle.Inflate(e.Bounds, -3, -3);
		}
		protected override void DrawBackground(DevExpress.Utils.Drawing.GraphicsCache cache, BaseButtonInfo info) {
				base.DrawBackground(cache, info);
		}
	}
}
