// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentSynchronizingEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentSynchronizingEventArgs : ExchangeAppointmentEventArgs
    {
        public AppointmentSynchronizingEventArgs(Appointment apt, SynchronizeOperation operation) : base(apt) { Operation = operation; }
        public SynchronizeOperation Operation { get; set; }
        public bool Cancel { get; set; }
    }
}
