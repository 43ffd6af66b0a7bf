// Stand-in for the DevExpress library: DevExpress.Skins.CommonSkins.
using System;
using System.Drawing;

namespace DevExpress.Skins
{
    public static class CommonSkins
    {
        public const string SkinButton = "Button";
        static readonly System.Collections.Generic.Dictionary<string, Skin> skins = new System.Collections.Generic.Dictionary<string, Skin>();
        /// <summary>The common skin of the look-and-feel's skin name (one per name); the stand-in draws no skins, so its
        /// colors are the system's.</summary>
        public static Skin GetSkin(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel)
        {
            string n = lookAndFeel?.SkinName ?? "";
            Skin s;
            if (!skins.TryGetValue(n, out s))
            {
                skins[n] = s = new Skin { Name = n };
                s.Colors.SetColor(CommonColors.ReadOnly, SystemColors.Control);
                s.Colors.SetColor(CommonColors.DisabledControl, SystemColors.Control);
                s.Colors.SetColor(CommonColors.Highlight, SystemColors.Highlight);
                s.Colors.SetColor(CommonColors.Window, SystemColors.Window);
                s.Colors.SetColor(CommonColors.WindowText, SystemColors.WindowText);
                s.Colors.SetColor(CommonColors.DisabledText, SystemColors.GrayText);
            }
            return s;
        }
    }
}
