// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.BorderStyles.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Controls
{
    public enum BorderStyles
    {
        Default, NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003
    }
}
