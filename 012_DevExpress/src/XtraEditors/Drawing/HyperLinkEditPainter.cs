/*
 * Paints a hyperlink editor: the base button editor content, then an optional picture, then a
 * background fill for the strip beside the text box that the picture takes. Standalone plain text
 * is drawn underlined in the link color; editors with an owner, or with HTML text, go through the
 * base text drawing.
 */
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Registrator;
using DevExpress.XtraEditors.Repository;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.Skins;
namespace DevExpress.XtraEditors.Drawing {
	public class HyperLinkEditPainter : ButtonEditPainter {
		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			base.DrawContent(info);
			DrawPicture(info);
		}
		protected virtual void DrawPicture(ControlGraphicsInfoArgs info) {
			HyperLinkEditViewInfo viewInfo = info.ViewInfo as HyperLinkEditViewInfo;
			// No picture area means nothing to draw.
			if(viewInfo.PictureRect.IsEmpty)
				return;
			info.Cache.Paint.DrawImage(info.Graphics, viewInfo.Item.Image, viewInfo.PictureRect,
				new Rectangle(Point.Empty, viewInfo.PictureRect.Size), viewInfo.Enabled);
		}
		protected override void DrawTextBoxArea(ControlGraphicsInfoArgs info) {
			base.DrawTextBoxArea(info);
			HyperLinkEditViewInfo viewInfo = info.ViewInfo as HyperLinkEditViewInfo;
			// A fill is needed only when the background is filled, a picture is shown and the mask
			// box is a non-empty part of the content area.
			if(!viewInfo.FillBackground || viewInfo.MaskBoxRect == viewInfo.ContentRect || viewInfo.MaskBoxRect.IsEmpty || viewInfo.PictureRect.IsEmpty)
				return;
			Rectangle bounds = new Rectangle(viewInfo.ContentRect.Left, viewInfo.MaskBoxRect.Top, 0, viewInfo.MaskBoxRect.Height);
			// The strip is the gap on whichever side the mask box leaves free. Example: content
			// 0..200 and mask box 20..200 give a strip at 0 with width 20; mask box 0..180 gives a
			// strip at 180 with width 20.
			if(viewInfo.MaskBoxRect.Left > viewInfo.ContentRect.Left) 
				bounds.Width = viewInfo.MaskBoxRect.Left - viewInfo.ContentRect.Left;
			else if(viewInfo.MaskBoxRect.Right < viewInfo.ContentRect.Right) {
				bounds.Width = viewInfo.ContentRect.Right - viewInfo.MaskBoxRect.Right;
				bounds.X = viewInfo.MaskBoxRect.Right;
			}
			if(bounds.Width > 0)
				info.Paint.FillRectangle(info.Graphics, viewInfo.PaintAppearance.GetBackBrush(info.Cache), bounds);
		}
		protected override void DrawString(ControlGraphicsInfoArgs info, Rectangle bounds, string text, AppearanceObject appearance) {
			HyperLinkEditViewInfo viewInfo = info.ViewInfo as HyperLinkEditViewInfo;
			// With an owner editor or HTML text, the base drawing is used; for HTML the fore color
			// becomes the link color unless the cell is selected.
			if(viewInfo.OwnerEdit != null || info.ViewInfo.AllowHtmlString) {
				if(info.ViewInfo.AllowHtmlString)
					appearance.ForeColor = viewInfo.IsCellSelected ? appearance.ForeColor : viewInfo.GetTextColor();
				base.DrawString(info, bounds, text, appearance);
				return;
			}
			Brush brush = info.Cache.GetSolidBrush(viewInfo.IsCellSelected ? appearance.ForeColor : viewInfo.GetTextColor());
			// Plain text takes the appearance font with underline added.
			Font font = ResourceCache.DefaultCache.GetFont(appearance.Font, appearance.Font.Style | FontStyle.Underline);
			appearance.DrawString(info.Cache, text, bounds, font, brush, appearance.GetStringFormat(info.ViewInfo.DefaultTextOptions));
		}
	}
}
