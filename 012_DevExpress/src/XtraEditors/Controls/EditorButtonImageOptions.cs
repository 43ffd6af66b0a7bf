namespace DevExpress.XtraEditors.Controls {
	using System.Drawing;
	using System.ComponentModel;
	using DevExpress.Skins;
	using DevExpress.Utils;
#if !DX_STANDIN
	using DevExpress.Utils.Controls;
#endif
	using DevExpress.Utils.Serializing;
	/// <summary>
	/// Editor button image settings adding an EnableTransparency flag that is copied, reset and
	/// serialized together with the base settings.
	/// </summary>
	public class EditorButtonImageOptions : SimpleButtonImageOptions {
		bool enableTransparencyCore = true;
		public EditorButtonImageOptions()
			: base() {
			ProductId = SkinProductId.Editors;
			ElementName = EditorsSkins.SkinEditorButton;
		}
		protected override ImageLocation DefaultLocation { get { return ImageLocation.MiddleCenter; } }
		[
		Description(""),
		DefaultValue(ImageLocation.MiddleCenter)
		]
		public override ImageLocation Location {
			get { return base.Location; }
			set { base.Location = value; }
		}
		[Description(""), DefaultValue(true)]
		public bool EnableTransparency {
			get { return enableTransparencyCore; }
			set { SetValue(ref enableTransparencyCore, value, "EnableTransparency"); }
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override Image GetImage(Size svgImageSize, bool scaleSvgImageSize = true, DevExpress.Utils.Design.ISvgPaletteProvider palette = null) {
			// SVG takes precedence over a raster Image, then the URI image, then the image
			// collection.
			if (HasSvgBitmap)
				return GetImageFromSvg(svgImageSize, scaleSvgImageSize, palette);
			if(Image != null) {
				// With transparency off, returns the stored image itself instead of a processed
				// copy.
				if(!EnableTransparency) return Image;
				return ImageHelper.MakeTransparent(Image, false);
			}
			if(HasImageUriImage)
				return GetImageFromUri(palette);
			return GetImageFromImageCollection(svgImageSize, palette);
		}
		protected override void AssignCore(ImageOptions source) {
			base.AssignCore(source);
			EditorButtonImageOptions imgOpt = source as EditorButtonImageOptions;
			if(imgOpt != null)
				this.enableTransparencyCore = imgOpt.EnableTransparency;
			// Copies skin product and element names from any source that provides them, not just
			// editor button options.
			ISkinElementDataProvider element = source as ISkinElementDataProvider;
			if(element != null) {
				this.ProductId = element.ProductId;
				this.ElementName = element.ElementName;
			}
		}
		protected override void ResetCore() {
			base.ResetCore();
			// Must match the true in the field initializer and DefaultValue so a reset options
			// object does not serialize.
			this.enableTransparencyCore = true;
		}
		protected override bool ShouldSerializeCore() {
			// Serializes when the base has changes or transparency is off, which is the only
			// non-default value.
			return base.ShouldSerializeCore() || !EnableTransparency;
		}
	}
}
