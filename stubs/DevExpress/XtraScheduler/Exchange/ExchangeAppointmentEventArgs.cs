// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.ExchangeAppointmentEventArgs.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public class ExchangeAppointmentEventArgs : AppointmentEventArgs
    {
        public ExchangeAppointmentEventArgs(Appointment apt) : base(apt) { }
        public string ForeignId { get; set; }
    }
}
