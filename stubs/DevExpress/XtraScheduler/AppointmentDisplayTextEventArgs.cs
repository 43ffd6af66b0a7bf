// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentDisplayTextEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentDisplayTextEventArgs : AppointmentEventArgs
    {
        public AppointmentDisplayTextEventArgs(Appointment apt, string text) : base(apt) { Text = text; }
        public string Text { get; set; }
        public string Description { get; set; }
    }
}
