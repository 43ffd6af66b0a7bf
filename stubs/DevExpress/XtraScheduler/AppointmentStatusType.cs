// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentStatusType.
using System;

namespace DevExpress.XtraScheduler
{
    public enum AppointmentStatusType { Free, Tentative, Busy, OutOfOffice, WorkingElsewhere, Custom }
}
