// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertFormEventArgs.
using System;

namespace DevExpress.XtraBars.Alerter
{
    public class AlertFormEventArgs : EventArgs
    {
        public AlertFormEventArgs(AlertFormCore form) { AlertForm = form; }
        public AlertFormCore AlertForm { get; }
        public AlertHtmlPopup HtmlPopup => AlertForm as AlertHtmlPopup;
        public AlertInfo Info => AlertForm?.AlertInfo;
    }
}
