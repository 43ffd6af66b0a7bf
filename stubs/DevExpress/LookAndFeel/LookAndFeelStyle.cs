// Stand-in for the DevExpress library: DevExpress.LookAndFeel.LookAndFeelStyle.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.LookAndFeel
{
    public enum LookAndFeelStyle
    {
        Flat, UltraFlat, Style3D, Office2003, WindowsXP, Skin
    }
}
