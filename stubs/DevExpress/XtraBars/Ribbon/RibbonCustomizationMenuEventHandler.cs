// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonCustomizationMenuEventHandler.
namespace DevExpress.XtraBars.Ribbon
{
    public delegate void RibbonCustomizationMenuEventHandler(object sender, RibbonCustomizationMenuEventArgs e);
}
