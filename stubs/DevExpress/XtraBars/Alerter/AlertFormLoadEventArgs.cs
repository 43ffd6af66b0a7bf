// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertFormLoadEventArgs.
namespace DevExpress.XtraBars.Alerter
{
    public class AlertFormLoadEventArgs : AlertFormEventArgs
    {
        public AlertFormLoadEventArgs(AlertFormCore form) : base(form) { }
    }
}
