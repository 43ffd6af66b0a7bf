// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertFormClosingEventArgs.
using System;

namespace DevExpress.XtraBars.Alerter
{
    public class AlertFormClosingEventArgs : EventArgs
    {
        public AlertFormClosingEventArgs(AlertFormCore alertForm) { AlertForm = alertForm; }
        public AlertFormCore AlertForm { get; }
    }
}
