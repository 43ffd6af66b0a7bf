// Stand-in for the DevExpress library: DevExpress.Utils.ImageCollectionStreamer.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    [TypeConverter(typeof(ImageCollectionStreamerConverter))]
    public class ImageCollectionStreamer
    {
        public ImageCollectionStreamer(Image[] images) { Images = images ?? new Image[0]; }
        public Image[] Images { get; }
    }
}
