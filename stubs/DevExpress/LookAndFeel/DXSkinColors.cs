// Stand-in for the DevExpress library: DevExpress.LookAndFeel.DXSkinColors.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.LookAndFeel
{
    /// <summary>
    /// DevExpress takes these colours from the active skin and palette, so they change when the
    /// skin does; here each one is a fixed colour that no skin change affects.
    /// </summary>
    public static class DXSkinColors
    {
        /// <summary>The skins' fill colours (fixed values here).</summary>
        public static class FillColors
        {
            public static Color Danger { get { return Color.FromArgb(0xE8, 0x11, 0x23); } }
            public static Color Warning { get { return Color.FromArgb(0xFF, 0xB9, 0x00); } }
            public static Color Success { get { return Color.FromArgb(0x10, 0x7C, 0x10); } }
            public static Color Primary { get { return Color.FromArgb(0x00, 0x78, 0xD4); } }
            public static Color Question { get { return Color.FromArgb(0x00, 0x78, 0xD4); } }
        }
        /// <summary>The skins' text colours (fixed values here).</summary>
        public static class ForeColors
        {
            public static Color Warning { get { return Color.FromArgb(0xC1, 0x6B, 0x00); } }
            public static Color Critical { get { return Color.FromArgb(0xC5, 0x0F, 0x1F); } }
            public static Color Hyperlink { get { return Color.FromArgb(0x00, 0x66, 0xCC); } }
            public static Color Information { get { return Color.FromArgb(0x00, 0x78, 0xD4); } }
            public static Color DisabledText { get { return SystemColors.GrayText; } }
        }
    }
}
