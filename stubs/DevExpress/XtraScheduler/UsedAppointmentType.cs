// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UsedAppointmentType.
using System;

namespace DevExpress.XtraScheduler
{
    public enum UsedAppointmentType { None, Recurring, NonRecurring, All, Custom }
}
