/*
 * Paints a label control by lending the graphics cache and bounds to the view info's label object
 * painter, and draws a border only when a border style other than NoBorder is set.
 */
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.Skins;
using DevExpress.Utils.Gesture;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Drawing {
	public class LabelControlPainter : BaseControlPainter {
		protected override void DrawBorder(ControlGraphicsInfoArgs info) {
			LabelControlViewInfo vi = info.ViewInfo as LabelControlViewInfo;
			if(vi.OwnerControl.BorderStyle != BorderStyles.NoBorder) base.DrawBorder(info);
		}
		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			LabelControlViewInfo vi = info.ViewInfo as LabelControlViewInfo;
			// The shared LabelInfoArgs borrows the cache only while it is drawn; Cache is cleared
			// afterward so the args do not keep it.
			vi.LabelInfoArgs.Cache = info.Cache;
			vi.LabelInfoArgs.Bounds = info.Bounds;
			vi.LabelPainter.DrawObject(vi.LabelInfoArgs);
			vi.LabelInfoArgs.Cache = null;
		}
	}
}
