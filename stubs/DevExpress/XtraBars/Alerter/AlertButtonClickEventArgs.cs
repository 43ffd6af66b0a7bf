// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertButtonClickEventArgs.
using System;

namespace DevExpress.XtraBars.Alerter
{
    public class AlertButtonClickEventArgs : EventArgs
    {
        public AlertButtonClickEventArgs(string buttonName, AlertInfo info, AlertFormCore alertForm) { ButtonName = buttonName; Info = info; AlertForm = alertForm; }
        public string ButtonName { get; }
        public AlertInfo Info { get; }
        public AlertFormCore AlertForm { get; }
    }
}
