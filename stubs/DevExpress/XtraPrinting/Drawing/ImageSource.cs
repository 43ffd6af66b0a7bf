// Stand-in for the DevExpress library: DevExpress.XtraPrinting.Drawing.ImageSource.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraPrinting.Drawing
{
    public class ImageSource
    {
        public ImageSource(Image image) { Image = image; }
        public ImageSource(bool useSvg, string fileName) { Image = Image.FromFile(fileName); }
        /// <summary>An image stored as text (type "img": base64 of the image file), as the designers write it.</summary>
        public ImageSource(string imageType, string data)
        {
            if (!string.IsNullOrEmpty(data)) Image = Image.FromStream(new System.IO.MemoryStream(Convert.FromBase64String(data)));
        }
        public Image Image { get; }
        public static ImageSource FromFile(string fileName) { return new ImageSource(Image.FromFile(fileName)); }
    }
}
