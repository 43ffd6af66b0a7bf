// Stand-in for the DevExpress library: DevExpress.XtraScheduler.PersistentObjectsEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class PersistentObjectsEventArgs : EventArgs
    {
        public PersistentObjectsEventArgs(PersistentObjectCollection objects) { Objects = objects; }
        public PersistentObjectCollection Objects { get; }
    }
}
