/*
 * Paints a grid filter button as a small tinted glyph at the top-right of its area. The glyph
 * bitmap serves only as an alpha mask: DrawSmartTag recolors every pixel with GetColor and scales
 * its alpha by GetTransparency, the two hooks subclasses override. Drawing uses the bounds that
 * CalcObjectBounds writes back into the info args.
 */
using DevExpress.Utils.Drawing;
using System;
using System.Drawing;

namespace DevExpress.XtraEditors.Drawing {
	using System.Drawing.Imaging;
	using DevExpress.Utils;
	public class GridSmartFlatFilterButtonPainter : ObjectPainter {
		/// <summary>
		/// Each thread caches its own copy of the image, loaded on first use in that thread.
		/// </summary>
		[ThreadStatic]
		static Image image;
		public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
			return new Rectangle(Point.Empty, Image.Size);
		}
		public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
			GridBaseFilterButtonInfoArgs info = e as GridBaseFilterButtonInfoArgs;
			Size sz = CalcObjectMinBounds(e).Size;
			// E.g. bounds at X 0, Y 0, width 100 with a 10x10 image give X 88, Y 2 after the
			// offset below.
			Rectangle bounds = new Rectangle(info.Bounds.Right - sz.Width, info.Bounds.Y, sz.Width, sz.Height);
			bounds.Offset(-2, 2);
			info.Bounds = bounds;
			return info.Bounds;
		}
		public override void DrawObject(ObjectInfoArgs e) {
			GridBaseFilterButtonInfoArgs info = e as GridBaseFilterButtonInfoArgs;
			// The button stays hidden only while both it and its parent are Normal and no filter
			// is set.
			bool objectNotHot = info.ParentObject.State == ObjectState.Normal && e.State == ObjectState.Normal;
			if(objectNotHot && !info.Filtered) {
				return;
			}
			DrawSmartTag(info);
		}
		static Image Image {
			get {
				if(image == null) {
					// Black pixels become transparent, so only the glyph shape carries alpha into
					// the color matrix.
					image = ResourceImageHelperCore.CreateImageFromResources("DevExpress.XtraEditors.Images.FilterButton.png", typeof(GridSmartFlatFilterButtonPainter).Assembly) as Image;
					((Bitmap)image).MakeTransparent(Color.Black);
				}
				return image;
			}
		}
		protected virtual Color GetColor(GridBaseFilterButtonInfoArgs e) {
			return e.Appearance.ForeColor;
		}
		protected virtual float GetTransparency(GridBaseFilterButtonInfoArgs e) {
			// The factor multiplies source alpha: Normal 0.4, Hot 0.6, Pressed 0.8, plus 0.1 when
			// unfiltered, e.g. Hot and unfiltered gives 0.7.
			float pixelTransparency = 0.4f;
			switch(e.State) {
				case ObjectState.Hot:
					pixelTransparency = 0.6f;
					break;
				case ObjectState.Pressed:
					pixelTransparency = 0.8f;
					break;
			}
			if(!e.Filtered) pixelTransparency += 0.1f;
			return pixelTransparency;
		}
		protected virtual void DrawSmartTag(GridBaseFilterButtonInfoArgs e) {
			Color clr = GetColor(e);
			float pixelTransparency = GetTransparency(e);
			// Source color is dropped, alpha is scaled by the fourth row, and the last row adds
			// clr as a constant color.
			float[][] matrixArr = new float[][] {
				new float[]{0, 0, 0, 0, 0},
				new float[]{0, 0, 0, 0, 0},
				new float[]{0, 0, 0, 0, 0},
				new float[]{0, 0, 0, pixelTransparency, 0}, 
				new float[]{clr.R / 255f, clr.G / 255f, clr.B / 255f, 0, 1}};
			ColorMatrix cm = new ColorMatrix(matrixArr);
			Rectangle rect = e.Bounds;
			// Source and destination have the same size, so the glyph is not stretched to the
			// bounds.
			rect.Size = Image.Size;
			e.Cache.DrawImage(Image, rect, new Rectangle(Point.Empty, rect.Size), cm);
		}
	}
	public class GridSmartOffice2003FilterButtonPainter : GridSmartFlatFilterButtonPainter {
		protected override Color GetColor(GridBaseFilterButtonInfoArgs e) {
			if(e.Filtered) return Office2003Colors.Default[Office2003Color.BarClient];
			return Office2003Colors.Default[Office2003Color.BarText];
		}
	}
}
