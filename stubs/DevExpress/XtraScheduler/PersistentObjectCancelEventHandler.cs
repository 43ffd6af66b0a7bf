// Stand-in for the DevExpress library: DevExpress.XtraScheduler.PersistentObjectCancelEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void PersistentObjectCancelEventHandler(object sender, PersistentObjectCancelEventArgs e);
}
