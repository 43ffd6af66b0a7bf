// Stand-in for the DevExpress library: DevExpress.Skins.CommonSkins.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Skins
{
    public static class CommonSkins
    {
        public const string SkinButton = "Button";
    }
}
