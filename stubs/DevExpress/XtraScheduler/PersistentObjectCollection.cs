// Stand-in for the DevExpress library: DevExpress.XtraScheduler.PersistentObjectCollection.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>The appointments an event is about.</summary>
    public class PersistentObjectCollection : System.Collections.Generic.List<object> { }
}
