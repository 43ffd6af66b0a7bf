// Stand-in for the DevExpress library: DevExpress.Skins.SkinProductId.
using System;

namespace DevExpress.Skins
{
    public enum SkinProductId { Common, Editors, Bars, Ribbon, Grid, Docking, Navigation, Form }
}
