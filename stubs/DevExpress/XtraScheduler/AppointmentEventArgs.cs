// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentEventArgs : EventArgs
    {
        public AppointmentEventArgs(Appointment apt) { Appointment = apt; }
        public Appointment Appointment { get; }
    }
}
