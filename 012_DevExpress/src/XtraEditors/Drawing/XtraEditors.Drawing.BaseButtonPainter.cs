/*
 * Paints a button control, preferring an animation frame when the animator holds a state animation
 * for the owner control, and otherwise optionally filling the background and drawing the button
 * through the view info's button painter. The shared ButtonInfo receives the graphics cache, and
 * the owner control for static drawing, just before painting, and both are cleared right after.
 */
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Internal;
using DevExpress.Skins;
using DevExpress.LookAndFeel;
using System.Drawing.Imaging;
using DevExpress.Utils.FocusHelpers;
using DevExpress.Utils.Text.Internal;
using DevExpress.LookAndFeel.Helpers;
using DevExpress.XtraPrinting;
using DevExpress.Utils.Html;

namespace DevExpress.XtraEditors.Drawing {
	#region BaseButtonPainter
	public class BaseButtonPainter : BaseControlPainter {
		internal bool allowAnimation = true;
		#region other
		protected virtual bool DrawAnimated(ControlGraphicsInfoArgs info) {
			// When allowAnimation is false, the animator is never queried and DrawContent always
			// draws statically.
			if(!allowAnimation) return false;
			BaseButtonViewInfo viewInfo = info.ViewInfo as BaseButtonViewInfo;
			BaseAnimationInfo animInfo = XtraAnimator.Current.Get(viewInfo.OwnerControl, BaseButtonViewInfo.StateAnimationId);
			if(animInfo != null) {
				// If no frame could be drawn, returning false lets DrawContent fall back to static
				// drawing.
				if(!XtraAnimator.Current.DrawFrame(info.Cache, animInfo)) return false;
				viewInfo.ButtonInfo.Cache = info.Cache;
				// Text is painted on top of the drawn frame.
				viewInfo.ButtonPainter.DrawTextOnly(viewInfo.ButtonInfo);
				viewInfo.ButtonInfo.Cache = null;
				return true;
			}
			return false;
		}
		#endregion

		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			BaseButtonViewInfo viewInfo = info.ViewInfo as BaseButtonViewInfo;
			// A drawn animation frame replaces the whole static draw, including the background
			// fill.
			if(DrawAnimated(info)) return;
			if(viewInfo.ButtonInfo.FillBackground)
				viewInfo.PaintAppearance.FillRectangle(info.Cache, viewInfo.Bounds);
			viewInfo.ButtonInfo.Cache = info.Cache;
			viewInfo.ButtonInfo.ButtonControl = viewInfo.OwnerControl;
			viewInfo.ButtonPainter.DrawObject(viewInfo.ButtonInfo);
			// Clearing these keeps ButtonInfo from holding paint-time objects between paints.
			viewInfo.ButtonInfo.ButtonControl = null;
			viewInfo.ButtonInfo.Cache = null;
		}
	}
	#endregion
}
