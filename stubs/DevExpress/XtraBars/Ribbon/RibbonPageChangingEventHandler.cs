// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageChangingEventHandler.
namespace DevExpress.XtraBars.Ribbon
{
    public delegate void RibbonPageChangingEventHandler(object sender, RibbonPageChangingEventArgs e);
}
