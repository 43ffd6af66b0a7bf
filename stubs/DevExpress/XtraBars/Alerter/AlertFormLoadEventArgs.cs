// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertFormLoadEventArgs.
using System;

namespace DevExpress.XtraBars.Alerter
{
    public class AlertFormLoadEventArgs : EventArgs
    {
        public AlertFormLoadEventArgs(AlertForm form) { AlertForm = form; }
        public AlertForm AlertForm { get; }
    }
}
