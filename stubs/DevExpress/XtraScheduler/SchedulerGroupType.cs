// Stand-in for the DevExpress library: DevExpress.XtraScheduler.SchedulerGroupType.
using System;

namespace DevExpress.XtraScheduler
{
    public enum SchedulerGroupType { None, Date, Resource }
}
