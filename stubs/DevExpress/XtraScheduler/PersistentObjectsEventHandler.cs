// Stand-in for the DevExpress library: DevExpress.XtraScheduler.PersistentObjectsEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void PersistentObjectsEventHandler(object sender, PersistentObjectsEventArgs e);
}
