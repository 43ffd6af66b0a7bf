// Stand-in for the DevExpress library: DevExpress.XtraEditors.WindowsFormsSettings.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public static class WindowsFormsSettings
    {
        public static AnimationMode AnimationMode { get; set; }
        public static Font DefaultFont { get; set; } = Control.DefaultFont;
    }
}
