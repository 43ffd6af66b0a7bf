// Stand-in for the DevExpress library: DevExpress.XtraScheduler.PersistentObjectCancelEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class PersistentObjectCancelEventArgs : System.ComponentModel.CancelEventArgs
    {
        public PersistentObjectCancelEventArgs(object obj) { Object = obj; }
        public object Object { get; }
    }
}
