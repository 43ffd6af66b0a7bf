// Stand-in for the DevExpress library: DevExpress.Skins.CommonColors.
namespace DevExpress.Skins
{
    public static class CommonColors
    {
        public const string ReadOnly = "ReadOnly";
        public const string DisabledControl = "DisabledControl";
        public const string Highlight = "Highlight";
        public const string Window = "Window";
        public const string WindowText = "WindowText";
        public const string DisabledText = "DisabledText";
        /// <summary>The colour for critical text; skins are not rebuilt, so plain red.</summary>
        public static System.Drawing.Color GetCriticalColor(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) { return System.Drawing.Color.Red; }
        /// <summary>The colour for warning text; skins are not rebuilt, so plain orange.</summary>
        public static System.Drawing.Color GetWarningColor(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) { return System.Drawing.Color.DarkOrange; }
        /// <summary>The colour for information text (fixed blue).</summary>
        public static System.Drawing.Color GetInformationColor(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) { return System.Drawing.Color.FromArgb(0x00, 0x78, 0xD4); }
        /// <summary>The colour for question text (fixed green).</summary>
        public static System.Drawing.Color GetQuestionColor(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) { return System.Drawing.Color.FromArgb(0x10, 0x7C, 0x10); }
        /// <summary>The colour for links (the skins' hyperlink text colour).</summary>
        public static System.Drawing.Color GetHyperlinkColor(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) { return DevExpress.LookAndFeel.DXSkinColors.ForeColors.Hyperlink; }
    }
}
