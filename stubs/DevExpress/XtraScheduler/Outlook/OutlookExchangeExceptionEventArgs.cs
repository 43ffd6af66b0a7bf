// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.OutlookExchangeExceptionEventArgs.
using System;
using DevExpress.XtraScheduler.Exchange;

namespace DevExpress.XtraScheduler.Outlook
{
    public class OutlookExchangeExceptionEventArgs : ExchangeExceptionEventArgs
    {
        public OutlookExchangeExceptionEventArgs(Exception ex, DevExpress.XtraScheduler.Outlook.Interop._AppointmentItem olApt) : base(ex) { OutlookAppointment = olApt; }
        public DevExpress.XtraScheduler.Outlook.Interop._AppointmentItem OutlookAppointment { get; }
    }
}
