// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertFormLoadEventHandler.
namespace DevExpress.XtraBars.Alerter
{
    public delegate void AlertFormLoadEventHandler(object sender, AlertFormLoadEventArgs e);
}
