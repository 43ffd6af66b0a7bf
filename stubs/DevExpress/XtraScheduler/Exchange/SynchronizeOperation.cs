// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.SynchronizeOperation.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public enum SynchronizeOperation { Insert, Update, Delete }
}
