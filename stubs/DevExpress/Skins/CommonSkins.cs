// Stand-in for the DevExpress library: DevExpress.Skins.CommonSkins.
using System;

namespace DevExpress.Skins
{
    public static class CommonSkins
    {
        public const string SkinButton = "Button";
    }
}
