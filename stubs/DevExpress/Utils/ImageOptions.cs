// Stand-in for the DevExpress library: DevExpress.Utils.ImageOptions.
using System;
using System.Drawing;

namespace DevExpress.Utils
{
    /// <summary>The image of an element; a property change goes through SetValue.</summary>
    [System.ComponentModel.TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
    public class ImageOptions
    {
        public Svg.SvgImage SvgImage { get; set; }
        Image image;
        int imageIndex = -1;
        public Image Image { get { return image; } set { SetValue(ref image, value, "Image"); } }
        public virtual int ImageIndex { get { return imageIndex; } set { SetValue(ref imageIndex, value, "ImageIndex"); } }
        public string ImageKey { get; set; } = "";
        public event EventHandler Changed;
        protected void SetValue<T>(ref T field, T value, string name)
        {
            if (Equals(field, value)) return;
            field = value;
            Changed?.Invoke(this, EventArgs.Empty);
        }
        public void Assign(ImageOptions source) { AssignCore(source); }
        public void Reset() { ResetCore(); }
        public bool ShouldSerialize() { return ShouldSerializeCore(); }
        protected virtual void AssignCore(ImageOptions source) { image = source.image; imageIndex = source.imageIndex; }
        protected virtual void ResetCore() { image = null; imageIndex = -1; }
        protected virtual bool ShouldSerializeCore() { return image != null || imageIndex != -1; }
    }
}
