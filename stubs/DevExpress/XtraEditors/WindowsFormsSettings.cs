// Stand-in for the DevExpress library: DevExpress.XtraEditors.WindowsFormsSettings.
using System;

namespace DevExpress.XtraEditors
{
    public static class WindowsFormsSettings
    {
        public static AnimationMode AnimationMode { get; set; }
    }
}
