// Stand-in for the DevExpress library: DevExpress.Utils.ImageListAttribute.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    [AttributeUsage(AttributeTargets.Property)]
    public class ImageListAttribute : Attribute
    {
        public ImageListAttribute(string imageList) { ImageList = imageList; }
        public string ImageList { get; }
    }
}
