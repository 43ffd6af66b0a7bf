// Stand-in for the DevExpress library: DevExpress.Utils.DefaultBoolean.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum DefaultBoolean
    {
        True, False, Default
    }
}
