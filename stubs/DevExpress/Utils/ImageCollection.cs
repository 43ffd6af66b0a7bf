// Stand-in for the DevExpress library: DevExpress.Utils.ImageCollection.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class ImageCollection : Component
    {
    }
}
