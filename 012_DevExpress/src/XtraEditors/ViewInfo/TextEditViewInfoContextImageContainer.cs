using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Drawing2D;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.Menu;
using DevExpress.Skins;
using DevExpress.Skins.XtraForm;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.ViewInfo {
	/// <summary>
	/// Holds a context image as either a raster Image or an SvgBitmap with a target size, plus an
	/// optional format-rule animation. GetImage prefers the SVG when one is present. It renders the
	/// SVG with a palette looked up from the skin provider and object state, at a size scaled by
	/// the given factor or by the default DPI factor. Without an SVG, GetImage returns the raster
	/// image exactly as stored. Assign copies the image parts from another container, and copies
	/// the animation too only when asked.
	/// </summary>
	public class TextEditViewInfoContextImageContainer {		
		private System.Drawing.Image image;
		private DevExpress.Utils.Svg.SvgBitmap svgBitmap;
		private Size svgImageSize;
		DevExpress.Utils.Drawing.Animation.FormatRuleAnimationInfo animationInfo;
		public TextEditViewInfoContextImageContainer(Image image, SvgBitmap svgBitmap, Size svgImageSize, DevExpress.Utils.Drawing.Animation.FormatRuleAnimationInfo animationInfo = null) {
			this.image = image;
			this.svgBitmap = svgBitmap;
			this.svgImageSize = svgImageSize;
			this.animationInfo = animationInfo;
		}
		public DevExpress.Utils.Drawing.Animation.FormatRuleAnimationInfo AnimationInfo
		{
			get { return animationInfo; }
			set { animationInfo = value; }
		}
		public System.Drawing.Image Image {
			get { return image; }
			set { image = value; }
		}
		public Size SvgImageSize {
			get { return svgImageSize; }
			set { svgImageSize = value; }
		}
		public SvgBitmap SvgBitmap {
			get { return svgBitmap; }
			set { svgBitmap = value; }
		}
		/// <summary>
		/// Unless assignAnimation is true, this container keeps its own animation while taking the
		/// other container's images.
		/// </summary>
		public void Assign(TextEditViewInfoContextImageContainer container, bool assignAnimation = false) {
			image = container.image;
			svgBitmap = container.svgBitmap;
			svgImageSize = container.svgImageSize;
			if(assignAnimation) animationInfo = container.animationInfo;
		}
		public Image GetImage(ISkinProvider provider, ObjectState state, float? scaleFactor) { 
			// A palette is looked up only when an SVG is present, because the raster image is
			// returned without one.
			return GetImage(HasSvgBitmap ? SvgPaletteHelper.GetSvgPalette(provider, state) : null, scaleFactor);
		}

		[Browsable(false)]
		public virtual bool HasImage {
			get {
				return Image != null || SvgBitmap != null;
			}
		}
		[Browsable(false)]
		public virtual bool HasSvgBitmap {
			get {
				return SvgBitmap != null;
			}
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual System.Drawing.Image GetImage(ISvgPaletteProvider palette, float? scaleFactor) { 
			// When both an SVG and a raster image are set, the SVG wins and Image is ignored.
			if(HasSvgBitmap) {
				return GetImageFromSvg(scaleFactor, palette);
			}
			return Image;
		}
		protected virtual System.Drawing.Image GetImageFromSvg(float? scaleFactor, ISvgPaletteProvider palette) {
			// Render is called on each request, at the scaled size and with the given palette.
			return svgBitmap.Render(GetSvgImageSize(scaleFactor, svgBitmap, SvgImageSize), palette, DefaultBoolean.Default, DefaultBoolean.Default);
		}
		protected static Size GetSvgImageSize(float? scaleFactor, SvgBitmap svgBitmap, Size svgImageSize) {
		 // A null factor falls back to the default DPI scale factor.
		 float scale = scaleFactor ?? DpiProvider.Default.DpiScaleFactor;
			Size defaultSize = Size.Empty;
			// An explicit size takes priority. Otherwise the SVG's own width and height are used,
			// truncated to int. With neither, the size stays empty before scaling.
			if(svgImageSize != Size.Empty) defaultSize = svgImageSize;
			if(defaultSize == Size.Empty && svgBitmap != null) defaultSize = new Size((int)svgBitmap.SvgImage.Width, (int)svgBitmap.SvgImage.Height);
		 return DevExpress.Utils.ScaleUtils.ScaleSize(new Size(defaultSize.Width, defaultSize.Height), false , scale, 2d);
		}
	}
}
