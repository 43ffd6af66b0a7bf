/*
 * Designer painter for templated tiles that adds binding markers on top of the normal tile
 * painting. After the base class draws an element's text, simple or HTML, it draws a binding-field
 * icon just past the text's right edge for elements bound to a field that is not an image field.
 * Image-bound fields skip the base image drawing; their image is drawn unscaled and centred in the
 * image bounds, using the placeholder image's size.
 */
using System.Drawing;

namespace DevExpress.XtraEditors.TableLayout {
	public class TileControlTemplateDesignerPainter : TileControlPainter {
		protected override void DrawItemHtmlTextCore(TileControlInfoArgs e, TileItemElementViewInfo info) {
			base.DrawItemHtmlTextCore(e, info);
			DrawFieldDesignRect(e, info);
		}
		/// <summary>
		/// A field-bound element shows its field name as text. The DrawFieldDesignRect call below
		/// then draws its binding marker; for unbound elements it draws nothing.
		/// </summary>
		protected override void DrawItemSimpleTextCore(TileControlInfoArgs e, TileItemElementViewInfo elementInfo) {
			base.DrawItemSimpleTextCore(e, elementInfo);
			DrawFieldDesignRect(e, elementInfo);
		}
		/// <summary>
		/// Returns without drawing for non-templated elements, unbound elements and image-bound
		/// fields; image-bound fields are handled in DrawElementImageCore.
		/// </summary>
		protected virtual void DrawFieldDesignRect(TileControlInfoArgs e, TileItemElementViewInfo info) {
			TemplatedItemElement field = info.Element as TemplatedItemElement;
			if(field == null) return;
			if(!field.DrawAsField) return;
			if(!field.DrawAsImageField)
				DrawFieldBindingIcon(e, info);
		}
		protected virtual void DrawFieldBindingIcon(TileControlInfoArgs e, TileItemElementViewInfo info) {
			e.Cache.Paint.DrawImageUnscaled(e.Cache.Graphics, TileTemplateEngine.ImgBindingField, GetBindingIconRectangle(info).Location);
		}
		protected override void DrawElementImageCore(TileControlInfoArgs e, TileItemElementViewInfo elemInfo, Rectangle bounds) {
			TemplatedItemElement field = elemInfo.Element as TemplatedItemElement;
			if(field == null || !field.DrawAsImageField) {
				base.DrawElementImageCore(e, elemInfo, bounds);
				return;
			}
			Size imageSize = TileTemplateEngine.ImgBindingImage.Size;
			// Centring example: bounds at (10, 20) sized 100 x 60 with a 16 x 16 placeholder give
			// x = 10 + 50 - 8 = 52 and y = 20 + 30 - 8 = 42.
			int x = bounds.Left + bounds.Width / 2 - imageSize.Width / 2;
			int y = bounds.Top + bounds.Height / 2 - imageSize.Height / 2;
			e.Cache.Paint.DrawImageUnscaled(e.Cache.Graphics, elemInfo.Image, new Point(x, y));
		}
		Rectangle GetBindingIconRectangle(TileItemElementViewInfo elementInfo) {
			Rectangle rect = new Rectangle(Point.Empty, TileTemplateEngine.ImgBindingField.Size);
			// The icon starts at the text's top-right corner and is raised by a quarter of its
			// height, for example 4 pixels for a 16-pixel-high icon.
			rect.Location = new Point(elementInfo.TextBounds.Right, elementInfo.TextBounds.Top);
			rect.Y -= TileTemplateEngine.ImgBindingField.Size.Height / 4;
			return rect;
		}
	}
}
