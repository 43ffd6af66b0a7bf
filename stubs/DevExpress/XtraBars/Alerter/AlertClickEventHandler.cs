// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertClickEventHandler.
namespace DevExpress.XtraBars.Alerter
{
    public delegate void AlertClickEventHandler(object sender, AlertClickEventArgs e);
}
