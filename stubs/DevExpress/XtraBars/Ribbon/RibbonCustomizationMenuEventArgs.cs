// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonCustomizationMenuEventArgs.
using System;
using DevExpress.XtraBars.Ribbon.ViewInfo;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonCustomizationMenuEventArgs : EventArgs
    {
        public RibbonCustomizationMenuEventArgs(PopupMenu customizationMenu, RibbonHitInfo hitInfo)
        { CustomizationMenu = customizationMenu; HitInfo = hitInfo; }
        public PopupMenu CustomizationMenu { get; }
        public RibbonHitInfo HitInfo { get; }
        public bool ShowCustomizationMenu { get; set; } = true;
    }
}
