// Stand-in for the DevExpress library: DevExpress.Utils.ImageOptions.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class ImageOptions
    {
        Image image;
        int imageIndex = -1;
        public event EventHandler Changed;
        /// <summary>The image; the stand-in keeps raster images only (no SVG, URI or collection images are drawn).</summary>
        public virtual Image Image { get { return image; } set { SetValue(ref image, value, "Image"); } }
        public virtual int ImageIndex { get { return imageIndex; } set { SetValue(ref imageIndex, value, "ImageIndex"); } }
        public DevExpress.Utils.Svg.SvgImage SvgImage { get; set; }
        public Size SvgImageSize { get; set; }
        protected bool HasSvgBitmap { get { return false; } }
        protected bool HasImageUriImage { get { return false; } }
        protected void SetValue<T>(ref T field, T value, string name)
        {
            if (Equals(field, value)) return;
            field = value;
            Changed?.Invoke(this, EventArgs.Empty);
        }
        public void Assign(ImageOptions source) { if (source != null) AssignCore(source); }
        public void Reset() { ResetCore(); }
        public bool ShouldSerialize() { return ShouldSerializeCore(); }
        protected virtual void AssignCore(ImageOptions source) { image = source.image; imageIndex = source.imageIndex; }
        protected virtual void ResetCore() { image = null; imageIndex = -1; }
        protected virtual bool ShouldSerializeCore() { return image != null || imageIndex != -1; }
        public virtual Image GetImage(Size svgImageSize, bool scaleSvgImageSize = true, DevExpress.Utils.Design.ISvgPaletteProvider palette = null) { return Image; }
        protected Image GetImageFromSvg(Size size, bool scale, DevExpress.Utils.Design.ISvgPaletteProvider palette) { return null; }
        protected Image GetImageFromUri(DevExpress.Utils.Design.ISvgPaletteProvider palette) { return null; }
        protected Image GetImageFromImageCollection(Size size, DevExpress.Utils.Design.ISvgPaletteProvider palette)
        {
            ImageList list = GetImageCollection() as ImageList;
            return list != null && ImageIndex >= 0 && ImageIndex < list.Images.Count ? list.Images[ImageIndex] : null;
        }
        protected virtual object GetImageCollection() { return null; }
    }
}
