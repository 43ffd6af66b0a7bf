// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentStatusCollection.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>The statuses; it starts with the usual five.</summary>
    public class AppointmentStatusCollection : System.Collections.Generic.List<AppointmentStatus>
    {
        public AppointmentStatusCollection()
        {
            Add(new AppointmentStatus(AppointmentStatusType.Free, "Free")); Add(new AppointmentStatus(AppointmentStatusType.Tentative, "Tentative"));
            Add(new AppointmentStatus(AppointmentStatusType.Busy, "Busy")); Add(new AppointmentStatus(AppointmentStatusType.OutOfOffice, "Out Of Office"));
            Add(new AppointmentStatus(AppointmentStatusType.WorkingElsewhere, "Working Elsewhere"));
        }
        public AppointmentStatus GetByIndex(int index) { return this[index]; }
    }
}
