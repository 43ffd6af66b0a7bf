// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentFormEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentFormEventArgs : AppointmentEventArgs
    {
        public AppointmentFormEventArgs(Appointment apt, bool openRecurrenceForm) : base(apt) { OpenRecurrenceForm = openRecurrenceForm; }
        public bool OpenRecurrenceForm { get; }
        public bool Handled { get; set; }
        public System.Windows.Forms.DialogResult DialogResult { get; set; }
    }
}
