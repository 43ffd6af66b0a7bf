// Stand-in for the DevExpress library: DevExpress.Utils.ImageHelper.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public static class ImageHelper
    {
        /// <summary>A copy of the image whose lower-left pixel colour is transparent (or the image itself when requested).</summary>
        public static Image MakeTransparent(Image image, bool inPlace)
        {
            Bitmap b = image as Bitmap;
            if (b == null) return image;
            Bitmap r = inPlace ? b : new Bitmap(b);
            r.MakeTransparent();
            return r;
        }
    }
}
