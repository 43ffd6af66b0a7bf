/*
 * Paints a hypertext label editor through the button-edit painting pipeline, but substitutes the
 * view info's HTML text for the display text and handles search-match highlighting itself. Draw
 * refreshes the mask box rectangle before the base pipeline runs, so the text and highlight steps
 * that follow use the updated MaskBoxRect.
 */
using DevExpress.Data;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Text;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.Drawing {
	public class HypertextLabelPainter : ButtonEditPainter {
		public override void Draw(ControlGraphicsInfoArgs info) {
			var viewInfo = info.ViewInfo as HypertextLabelViewInfo;
			// Runs before base.Draw so that DrawMatchedRanges, which lays text out in MaskBoxRect,
			// sees the refreshed rectangle.
			viewInfo.UpdateMaskBoxRectBeforeDraw(info.Cache);
			base.Draw(info);
		}
		internal override void DrawTextCore(ControlGraphicsInfoArgs info, TextEditViewInfo vi, string displayTextToDrawText) {
			var viewInfo = vi as HypertextLabelViewInfo;
			// The displayTextToDrawText argument is ignored; the HTML markup text is always passed
			// down instead.
			base.DrawTextCore(info, vi, viewInfo.HTMLText);
		}
		protected override bool CheckAllowDrawMatchedText(TextEditViewInfo textInfo, string displayText) {
			// Null, empty or zero-range matches, or a first range with empty text, defer to the
			// base rule; any other match makes highlighting allowed.
			if(textInfo.MatchedRanges == null || textInfo.MatchedRanges.IsEmpty || textInfo.MatchedRanges.Ranges.Count == 0 || string.IsNullOrEmpty(textInfo.MatchedRanges.GetText(0))) return base.CheckAllowDrawMatchedText(textInfo, displayText);
			return true;
		}
		protected override void DrawMatchedRanges(ControlGraphicsInfoArgs info, string displayText) {
			var viewInfo = info.ViewInfo as HypertextLabelViewInfo;
			if(viewInfo.MatchedRanges == null) return;
			// Ranges computed for this exact display text, or an empty range set, are left to the
			// base highlighting.
			if(viewInfo.MatchedRanges.Source == displayText || viewInfo.MatchedRanges.IsEmpty || viewInfo.MatchedRanges.Ranges.Count == 0) {
				base.DrawMatchedRanges(info, displayText);
				return;
			}
			var appearance = LookAndFeelHelper.GetHighlightSearchAppearance(viewInfo.LookAndFeel, !viewInfo.UseHighlightSearchAppearance);
			// Otherwise the display text is laid out as an HTML string in MaskBoxRect, and the
			// ranges are applied to that layout with the highlight back and fore colors; a null
			// layout means nothing is drawn.
			var displayTextInfo = CheckPrepareHtmlString(info, viewInfo.PaintAppearance, viewInfo.MaskBoxRect, displayText, viewInfo.PaintAppearance.ForeColor);
			if(displayTextInfo != null) {
				StringPainter.Default.ApplyMatch(displayTextInfo, viewInfo.MatchedRanges.Ranges, appearance.BackColor, appearance.ForeColor);
				StringPainter.Default.DrawString(info.Cache, displayTextInfo);
			}
		}
		protected override bool ShouldUseHighlightedDXSkinColor(TextEditViewInfo vi) {
			var hViewInfo = vi as HypertextLabelViewInfo;
			// When links use the fore color, the skin's highlighted color is turned off.
			if(hViewInfo != null && hViewInfo.UseForeColorForLink) return false;
			return base.ShouldUseHighlightedDXSkinColor(vi);
		}
		protected override void DrawBackgroundCore(ControlGraphicsInfoArgs info) {
			base.DrawBackgroundCore(info);
			// The skin inplace background is painted over the base background.
			DrawSkinInplaceBackground(info);
		}
	}
}
