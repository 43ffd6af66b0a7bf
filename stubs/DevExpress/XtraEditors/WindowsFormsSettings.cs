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
        public static bool IsDPIAware { get; private set; }
        /// <summary>Windows Forms scales by itself here: the switch is kept.</summary>
        public static void SetDPIAware() { IsDPIAware = true; }
        public static DevExpress.XtraEditors.Controls.PopupMenuStyle PopupMenuStyle { get; set; }
        public static DevExpress.Data.Filtering.FindPanelParserKind FindPanelParserKind { get; set; }
    }
}
