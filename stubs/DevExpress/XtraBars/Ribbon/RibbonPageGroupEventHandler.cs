// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageGroupEventHandler.
namespace DevExpress.XtraBars.Ribbon
{
    public delegate void RibbonPageGroupEventHandler(object sender, RibbonPageGroupEventArgs e);
}
