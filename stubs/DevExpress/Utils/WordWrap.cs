// Stand-in for the DevExpress library: DevExpress.Utils.WordWrap.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum WordWrap
    {
        Default, Wrap, NoWrap
    }
}
