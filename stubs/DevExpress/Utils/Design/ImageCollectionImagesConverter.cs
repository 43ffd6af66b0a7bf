// Stand-in for the DevExpress library: DevExpress.Utils.Design.ImageCollectionImagesConverter.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Design
{
    public class ImageCollectionImagesConverter : TypeConverter
    {
    }
}
