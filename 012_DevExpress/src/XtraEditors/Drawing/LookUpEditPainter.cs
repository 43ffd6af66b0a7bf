/*
 * Holds two lookup editor painters. The base painter turns off rounding of text height when
 * measuring strings. LookUpEditPainter draws an animation in place of the auto-suggest button
 * while an auto-suggest is in progress; otherwise it draws the normal button.
 */
using DevExpress.Utils.Drawing;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Controls;
using DevExpress.Utils;
using DevExpress.Utils.Extensions;

namespace DevExpress.XtraEditors.Drawing {
	public abstract class LookUpEditPainterBase : ButtonEditPainter {
		protected override DevExpress.Utils.Text.StringCalculateArgs CreateStringCalculateArgs(GraphicsCache cache, AppearanceObject appearance, TextEditViewInfo vi, string text, Rectangle bounds) {
			DevExpress.Utils.Text.StringCalculateArgs result = base.CreateStringCalculateArgs(cache, appearance, vi, text, bounds);
			// Leaves the measured text height unrounded; all other calculation arguments come from
			// the base painter.
			result.RoundTextHeight = false;
			return result;
		}
	}
	public class LookUpEditPainter : LookUpEditPainterBase {
		protected override void DrawButton(ButtonEditViewInfo viewInfo, EditorButtonObjectInfoArgs info) {
			if (info.IsAutoSuggestButton && EnsureAutoSuggestButtonInfo(viewInfo as LookUpEditBaseViewInfo, info)) {
				DrawAutoSuggestAnimator(viewInfo as LookUpEditBaseViewInfo, info);
			}
			else
				base.DrawButton(viewInfo, info);
		}
		protected virtual void DrawAutoSuggestAnimator(LookUpEditBaseViewInfo vi, EditorButtonObjectInfoArgs info) {
			var animator = vi.Item.AutoSuggestAnimator;
			if (animator != null && info.Cache.ScaleDPI != null) {
				// Insets the animation by 2 px scaled for DPI, for example 4 px per side at 200%
				// scale. InvalidateBounds still covers the whole button.
				int offset = info.Cache.ScaleDPI.ScaleHorizontal(2);
				animator.InvalidateBounds = info.Bounds; 
				animator.Bounds = Rectangle.Inflate(info.Bounds, -offset, -offset); 
				animator.DrawAnimatedItem(info.Cache, animator.Bounds);
			}
		}
		/// <summary>
		/// Sets DrawDropDownArrow and DrawBorder on every call: off when the animator will be
		/// drawn, back on otherwise. This means the args are updated even when the method returns
		/// false.
		/// </summary>
		bool EnsureAutoSuggestButtonInfo(LookUpEditBaseViewInfo lookUpViewInfo, EditorButtonObjectInfoArgs info) {
			var drawAnimator = lookUpViewInfo != null && lookUpViewInfo.Item.IsAutoSuggestInProgress;
			info.DrawDropDownArrow = info.DrawBorder = !drawAnimator;
			return drawAnimator;
		}
	}
}
