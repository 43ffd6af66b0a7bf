// Stand-in for the DevExpress library: DevExpress.Skins.FormSkins.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Skins
{
    public static class FormSkins
    {
        public const string SkinFormCaption = "FormCaption";
        static readonly System.Collections.Generic.Dictionary<string, Skin> skins = new System.Collections.Generic.Dictionary<string, Skin>();
        /// <summary>The form skin of the look-and-feel's skin name (one per name).</summary>
        public static Skin GetSkin(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel)
        {
            string n = lookAndFeel?.SkinName ?? "";
            Skin s; if (!skins.TryGetValue(n, out s)) skins[n] = s = new Skin { Name = n };
            return s;
        }
    }
}
