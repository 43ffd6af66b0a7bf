// Stand-in for the DevExpress library: DevExpress.Utils.ToolTipAnchor.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum ToolTipAnchor
    {
        Default, Object, Cursor
    }
}
