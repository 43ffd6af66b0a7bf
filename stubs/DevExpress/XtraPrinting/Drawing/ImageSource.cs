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
        public Image Image { get; }
        public static ImageSource FromFile(string fileName) { return new ImageSource(Image.FromFile(fileName)); }
    }
}
