// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertClickEventArgs.
namespace DevExpress.XtraBars.Alerter
{
    public class AlertClickEventArgs : AlertFormEventArgs
    {
        public AlertClickEventArgs(AlertFormCore form) : base(form) { }
    }
}
