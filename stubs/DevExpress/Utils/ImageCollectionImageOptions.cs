// Stand-in for the DevExpress library: DevExpress.Utils.ImageCollectionImageOptions.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class ImageCollectionImageOptions : ImageOptions
    {
    }
}
