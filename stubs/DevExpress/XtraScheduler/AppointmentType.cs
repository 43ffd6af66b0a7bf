// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentType.
using System;

namespace DevExpress.XtraScheduler
{
    public enum AppointmentType { Normal, Pattern, Occurrence, ChangedOccurrence, DeletedOccurrence }
}
