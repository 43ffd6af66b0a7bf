// Stand-in for the DevExpress library: DevExpress.XtraScheduler.SchedulerDataStorage.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>The newer name of the scheduler storage.</summary>
    public class SchedulerDataStorage : SchedulerStorage
    {
        public SchedulerDataStorage() { }
        public SchedulerDataStorage(System.ComponentModel.IContainer container) : base(container) { }
    }
}
