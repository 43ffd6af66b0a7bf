// Stand-in for the DevExpress library: DevExpress.Skins.CommonSkins.
using System;

namespace DevExpress.Skins
{
    public static class CommonSkins
    {
        public const string SkinButton = "Button";
        /// <summary>The stand-in draws no skins: there is no skin (null).</summary>
        public static Skin GetSkin(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) { return null; }
    }
}
