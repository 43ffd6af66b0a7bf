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
    }
}
