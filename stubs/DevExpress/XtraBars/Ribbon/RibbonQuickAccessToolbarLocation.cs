// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.
using System;

namespace DevExpress.XtraBars.Ribbon
{
    public enum RibbonQuickAccessToolbarLocation { Default, Above, Below, Hidden }
}
