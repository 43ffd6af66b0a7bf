// Stand-in for the DevExpress library: DevExpress.Utils.Frames.FrameHelper.
namespace DevExpress.Utils.Frames
{
    public static class FrameHelper
    {
        /// <summary>Whether the active skin (or its palette) is a dark one, by its name.</summary>
        public static bool IsDarkSkin(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel)
        {
            if (lookAndFeel == null) return false;
            string name = (lookAndFeel.ActiveSkinName + " " + lookAndFeel.ActiveSvgPaletteName).ToLowerInvariant();
            return name.Contains("dark") || name.Contains("black") || name.Contains("high contrast");
        }
    }
}
