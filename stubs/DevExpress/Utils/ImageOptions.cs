// Stand-in for the DevExpress library: DevExpress.Utils.ImageOptions.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    /// <summary>The image of an element; a property change goes through SetValue. Raster images only are drawn (no SVG, URI images).</summary>
    [System.ComponentModel.TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
    public class ImageOptions
    {
        Image image;
        int imageIndex = -1;
        public event EventHandler Changed;
        public virtual Image Image { get { return image; } set { SetValue(ref image, value, "Image"); } }
        public virtual int ImageIndex { get { return imageIndex; } set { SetValue(ref imageIndex, value, "ImageIndex"); } }
        public Svg.SvgImage SvgImage { get; set; }
        public Size SvgImageSize { get; set; }
        public string ImageKey { get; set; } = "";
        public string LargeImageKey { get; set; } = "";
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
        /// <summary>
        /// Gives Image alone, whereas DevExpress can also render SvgImage at svgImageSize; the
        /// size, scaling and palette arguments go unused here.
        /// </summary>
        public virtual Image GetImage(Size svgImageSize, bool scaleSvgImageSize = true, Design.ISvgPaletteProvider palette = null) { return Image; }
        /// <summary>
        /// Always null in this stub, unlike DevExpress, which draws the SVG image to a bitmap.
        /// </summary>
        protected Image GetImageFromSvg(Size size, bool scale, Design.ISvgPaletteProvider palette) { return null; }
        protected Image GetImageFromUri(Design.ISvgPaletteProvider palette) { return null; }
        protected Image GetImageFromImageCollection(Size size, Design.ISvgPaletteProvider palette)
        {
            ImageList list = GetImageCollection() as ImageList;
            return list != null && ImageIndex >= 0 && ImageIndex < list.Images.Count ? list.Images[ImageIndex] : null;
        }
        protected virtual object GetImageCollection() { return null; }
    }
}
