// Stand-in for the DevExpress library: DevExpress.Utils.ImageCollectionStreamerConverter.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class ImageCollectionStreamerConverter : TypeConverter
    {
        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType) { return sourceType == typeof(byte[]) || base.CanConvertFrom(context, sourceType); }
        /// <summary>Reads an image strip (a picture whose height is the size of each square image) into its images.</summary>
        public override object ConvertFrom(ITypeDescriptorContext context, System.Globalization.CultureInfo culture, object value)
        {
            byte[] data = value as byte[];
            if (data == null) return base.ConvertFrom(context, culture, value);
            using (var ms = new System.IO.MemoryStream(data))
            using (var strip = new Bitmap(ms))
            {
                int size = strip.Height;
                int n = size > 0 ? strip.Width / size : 0;
                Image[] images = new Image[n];
                for (int i = 0; i < n; i++) images[i] = strip.Clone(new Rectangle(i * size, 0, size, size), strip.PixelFormat);
                return new ImageCollectionStreamer(images);
            }
        }
    }
}
