// Stand-in for the DevExpress library: DevExpress.Utils.HorzAlignment.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum HorzAlignment
    {
        Default, Near, Center, Far
    }
}
