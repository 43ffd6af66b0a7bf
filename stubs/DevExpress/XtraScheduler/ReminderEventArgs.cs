// Stand-in for the DevExpress library: DevExpress.XtraScheduler.ReminderEventArgs.
using System.Collections.Generic;

namespace DevExpress.XtraScheduler
{
    /// <summary>The appointments whose reminders are due.</summary>
    public class ReminderEventArgs : ReminderBaseEventArgs
    {
        public ReminderEventArgs() { }
        public ReminderEventArgs(IEnumerable<Appointment> appointments) { Appointments.AddRange(appointments); }
        public List<Appointment> Appointments { get; } = new List<Appointment>();
    }
}
