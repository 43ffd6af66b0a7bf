// Stand-in for the DevExpress library: DevExpress.XtraScheduler.SynchronizeOperation.
using System;

namespace DevExpress.XtraScheduler
{
    public enum SynchronizeOperation { Insert, Update, Delete }
}
