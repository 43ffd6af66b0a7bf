// Stand-in for the DevExpress library: DevExpress.Utils.VertAlignment.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum VertAlignment
    {
        Default, Top, Center, Bottom
    }
}
