// Stand-in for the DevExpress library: DevExpress.XtraScheduler.ExchangeAppointmentEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class ExchangeAppointmentEventArgs : AppointmentEventArgs
    {
        public ExchangeAppointmentEventArgs(Appointment apt) : base(apt) { }
        public string ForeignId { get; set; }
    }
}
